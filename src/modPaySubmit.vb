' Builds the fixed-width medical expense deduction submission file for one business, year and
' round, and supplies the small validators and combo-box fillers that its screens use. PayMake
' drives the flow: DirectoryCheck makes the year folder and clears an earlier file of the same
' name, ProgramInstall runs only for years before 2015, and PaySubmitReady writes the file. Both
' DirectoryCheck and PaySubmitReady load the same payslist row through PaySListMakeRead into a
' psList. PaySubmitReady then writes a header from that row and one detail line per linked
' paysubmit row. Every database read goes through the shared myCon connection and WSREC.DBDir.
Imports System.IO
Imports System.Text
Imports ConvenientLib
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexCalculateStructure.modMain
Imports Microsoft.VisualBasic.Interaction

Module modPaySubmit
    Private frmPaySubmit As frmPaySubmit
    Public Declare Function ClientToScreen Lib "user32" (ByVal hwnd As Integer, IpPoint As Integer) As Integer
    ''' <summary>
    ''' Keeps only the characters that IsNumeric accepts one at a time, in their original order, so
    ''' "123-45" becomes "12345"; an empty input gives "".
    ''' </summary>
    Public Function NumericConcat(ByVal uString As String) As String
        Dim nConcatStr As String
        Dim nCnt2 As Integer
        NumericConcat = ""
        nConcatStr = ""
        For nCnt2 = 1 To Len(uString)
            If IsNumeric(Mid(uString, nCnt2, 1)) Then
                nConcatStr = nConcatStr & Mid(uString, nCnt2, 1)
            End If
        Next
        NumericConcat = nConcatStr
    End Function
    ''' <summary>
    ''' Returns "1" only when the 7th character is 3, 4, 7 or 8 and characters 8 to 12 are "00000".
    ''' Any other 7th character, including a blank after Trim, returns "0" at once.
    ''' </summary>
    Public Function babyCheck(Jumin As String) As String
        Dim gubun As String = Trim(Mid(Jumin, 7, 1))
        If gubun = "3" OrElse gubun = "4" OrElse gubun = "7" OrElse gubun = "8" Then
            Dim babyYymmDD As String = "20" + Left(Jumin, 6)
        Else
            babyCheck = "0"
            Exit Function
        End If
        If Mid(Jumin, 8, 5) = "00000" Then
            babyCheck = "1"
        Else
            babyCheck = "0"
        End If
    End Function
    ''' <summary>
    ''' A 14-character input is treated as having a separator at position 7, which is dropped to
    ''' leave 13 digits. Any other length, or an empty string, gives False.
    ''' </summary>
    Public Function IsForeignerNum(ByVal ForeignerNum As String) As Boolean
        IsForeignerNum = False
        Dim tSum As Integer, sNum As Integer, nDiv As Integer, i As Integer, nNum As Integer, tNum As Integer
        Dim multiply As String
        ForeignerNum = Trim(ForeignerNum)
        If ForeignerNum = "" Then IsForeignerNum = False : Exit Function
        If Len(ForeignerNum) = 14 Or Len(ForeignerNum) = 13 Then
            If Len(ForeignerNum) = 14 Then ForeignerNum = Left(ForeignerNum, 6) & Right(ForeignerNum, 7)
        End If
        If Len(ForeignerNum) <> 13 Then IsForeignerNum = False : Exit Function
        If Len(ForeignerNum) = 13 Then
            ' Digits 8 and 9 must form an even number, or the number is rejected before the
            ' checksum.
            If Val(Mid(ForeignerNum, 8, 2)) Mod 2 <> 0 Then IsForeignerNum = False : Exit Function
            ' Only 7th digits 5 to 8 reach the checksum, and the function stays False for any
            ' other digit.
            Select Case Mid(ForeignerNum, 7, 1)
                Case "5", "6", "7", "8"
                    sNum = Val(Right(ForeignerNum, 1))
                    multiply = "234567892345"
                    tSum = 0
                    For i = 1 To 12
                        nNum = Val(Mid(ForeignerNum, i, 1))
                        tNum = Val(Mid(multiply, i, 1))
                        tSum = tSum + nNum * tNum
                    Next
                    ' Each of the first 12 digits is weighted by the digit at the same place in
                    ' the weight string, and the weighted values are summed. If tSum Mod 11 is 3,
                    ' then nDiv = 8, adding 2 gives 10, which wraps to 0, and the last digit must
                    ' be 0.
                    nDiv = (11 - (tSum Mod 11))
                    If nDiv > 9 Then nDiv = nDiv - 10
                    nDiv += 2
                    If nDiv > 9 Then nDiv = nDiv - 10
                    IsForeignerNum = IIf(nDiv = sNum, True, False)
            End Select
        End If
    End Function
    ''' <summary>
    ''' Starts from True and clears it on each failed check, so a month over 12 or a day past the
    ''' month's end gives False even though the loop goes on.
    ''' </summary>
    Public Function IsJuminNum(ByVal Juminnum As String) As Boolean
        Dim yymm As String, yymmdd As String, todayMmdd As String, _
            nNumber As Integer, jj As Integer, i As Integer, _
            jbun As String, tDate As String
        IsJuminNum = True
        Dim multiply As String = "234567892345"
        Dim gender As String
        Juminnum = Trim(Juminnum)
        If Len(Juminnum) <> 13 And Len(Juminnum) <> 14 Then IsJuminNum = False : Exit Function
        Dim tJuminno As String
        ' Drops the 7th character of a 14-character input so that the digit positions below match
        ' the 13-digit form.
        If Len(Juminnum) = 14 Then
            Juminnum = Left(Juminnum, 6) + Right(Juminnum, 7)
        End If
        jbun = Mid(Juminnum, 7, 1)
        ' A 3 or 4 in the 7th place with a birth prefix of "201001" or later is accepted at once,
        ' with no checksum or date check. This is a string comparison, which matches numeric order
        ' because both sides have six digits.
        If jbun = "3" OrElse jbun = "4" Then
            If Left(Juminnum, 6) >= "201001" Then
                IsJuminNum = True
                Exit Function
            End If
        End If
        For i = 1 To 12
            nNumber += (Val(Mid(Juminnum, i, 1)) * Val(Mid(multiply, i, 1)))
        Next i
        ' Only the last digit of 11 minus the remainder is kept: a remainder of 0 gives 11, so the
        ' check digit is 1; a remainder of 1 gives 10, so the check digit is 0.
        nNumber = Val(Right(11 - (nNumber Mod 11), 1))
        If Val(Right(Juminnum, 1)) <> nNumber Then
            IsJuminNum = False
            Exit Function
        End If
        If Val(Mid(Juminnum, 3, 2)) > 12 Then IsJuminNum = False
        yymm = Left(Juminnum, 2)
        yymmdd = Mid(Juminnum, 3, 4)
        todayMmdd = Format(Now, "MMdd")
        ' Day 0 of the next month is the last day of the given month, so a day greater than that
        ' is rejected. For month 02 this is day 0 of March, which is 28 or 29.
        If DateSerial(Val(yymm), Val(Mid(Juminnum, 3, 2)) + 1, 0).Day < Val(Mid(Juminnum, 5, 2)) Then
            IsJuminNum = False
        End If
        Select Case Val(Mid(Juminnum, 7, 1))
            Case 0, 9  '1800~1899출생자
                yymm = "18" + yymm
                tJuminno = IIf((Val(Mid(Juminnum, 7, 1)) = 9), "남자", "여자")
            Case 1, 2, 5, 6, 7, 8  '1900~1999출생자
                yymm = "19" + yymm
                tJuminno = IIf((Val(Mid(Juminnum, 7, 1)) = 1), "남자", "여자")
            Case 3, 4
                yymm = "20" + yymm
                tJuminno = IIf((Val(Mid(Juminnum, 7, 1)) = 3), "남자", "여자")
        End Select
        gender = tJuminno
        Juminnum = Format(Now, "yy") - Val(yymm) + 1
        If Val(todayMmdd) <= Val(yymmdd) Then
            Juminnum = Juminnum + "(" & Val(Juminnum) - 1 & ")"
        Else
            Juminnum = Juminnum + "(" & Val(Juminnum) - 2 & ")"
        End If
    End Function
    ''' <summary>
    ''' Fills the combo with each distinct doctor_saup value followed by " 사업자". Returns False and
    ''' leaves the combo empty when the doctor table has no rows.
    ''' </summary>
    Public Function SaupComboAdd(ByVal tCombo As Object) As Boolean
        tCombo.items.clear()
        Dim SQL As String, Rs As DataTable
        SQL = " SELECT DISTINCT doctor_saup FROM doctor "
        SQL += " ORDER BY doctor_saup ASC "
        Rs = My_SELECT(myCon, SQL, WSREC.DBDir)
        Dim doctor_saup As String
        If Rs.Rows.Count = 0 Then
            SaupComboAdd = False
        Else
            SaupComboAdd = True
            ' The "00" all-businesses entry goes first only when there are at least two
            ' businesses. A single business is listed on its own.
            If Rs.Rows.Count > 1 Then tCombo.items.add("00 전체사업자")
            For Each row As DataRow In Rs.Rows
                doctor_saup = Trim(row("doctor_saup") & "")
                tCombo.items.add(doctor_saup & " 사업자")
            Next
        End If

        Rs.Dispose()
        Rs = Nothing
    End Function
    ''' <summary>
    ''' Lists each business by registration number and care number, taken from WKSREC for that
    ''' business code. A new entry is added only if no existing item starts with the same 23
    ''' characters.
    ''' </summary>
    Public Function SaupComboAdd1(ByVal tCombo As Object, Optional ByRef fitem As String = "") As Boolean
        tCombo.items.clear()
        Dim SQL As String, Rs As DataTable
        SQL = " SELECT DISTINCT doctor_saup FROM doctor "
        SQL += " ORDER BY doctor_saup ASC "
        Rs = My_SELECT(myCon, SQL, WSREC.DBDir)
        Dim NumList As String
        Dim SaupNo As String
        Dim Idex As Integer
        Dim Saup, Yoyang As String
        If Rs.Rows.Count = 0 Then
            SaupComboAdd1 = False
        Else
            SaupComboAdd1 = True
            For Each row As DataRow In Rs.Rows
                Saup = Trim(row("doctor_saup") & "")
                SaupNo = WKSREC(Saup).SaupNo
                Yoyang = WKSREC(Saup).Yoyangno
                NumList = SaupNo + "   " + Yoyang
                If tCombo.items.Count <> 0 Then
                    Dim found As Boolean = False
                    For Idex = 1 To tCombo.items.count
                        If Left(tCombo.items(Idex - 1), 23) = NumList Then
                            found = True
                        End If
                    Next
                    If Not found Then tCombo.items.add(NumList + "   " + Saup)
                Else
                    tCombo.items.add(NumList + "   " + Saup)
                End If
            Next
        End If

        Rs.Dispose()
        Rs = Nothing
    End Function
    ''' <summary>
    ''' Lists the 31 years from Yy-15 to Yy+15 as four-digit strings and then shows Yy, so Yy "2020"
    ''' fills 2005 to 2035. Yy must convert to a number, or the arithmetic throws.
    ''' </summary>
    Public Sub YearComboAdd(ByVal Yy As String, ByVal tCombo As Object)
        Dim min As String = Yy - 15
        Dim max As String = Yy + 15
        Dim i As Long
        With tCombo
            .items.clear()
            For i = min To max
                .items.add(Format(Val(i), "0000"))
            Next
            .text = CStr(Yy)
        End With
    End Sub
    ''' <summary>
    ''' Offers only rounds 1 and 2 and preselects round 1.
    ''' </summary>
    Public Sub ChasuComboAdd(ByVal tCombo As Object)
        With tCombo
            .items.clear()
            .items.add("1 차")
            .items.add("2 차")
            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Input to PayMake. Only Saup, SaupNO, Yoyangkiho, Yy, Chasu and ChasuIlyun are read from it
    ''' here.
    ''' </summary>
    Friend Structure PaySList
        Dim No As Long
        Dim Saup As String
        Dim Yy As String
        Dim Chasu As String
        Dim ChasuIlyun As Int32
        Dim AddChasu As String
        Dim SaupNO As String
        Dim Yoyangkiho As String
        Dim Sangho As String
        Dim Daepyo As String
        Dim Tel As String
        Dim Ymd As String
        Dim Buseo As String
        Dim Damdang As String
        Dim DamdangTel As String
        Dim Symd As String
        Dim Eymd As String
        Dim Fymd As String
        Dim Lymd As String
        Dim Gunsu As Double
        Dim Sunap As Double
        Dim Jaryo As String
        Dim Jiyeok As String
        Dim notBigup As String
        Dim BigupChong As Double
    End Structure
    ''' <summary>
    ''' One detail line of the submission file. Every field is held as text so that it can be
    ''' written at a fixed width.
    ''' </summary>
    Friend Structure pSubmit
        Dim Ilyun As String
        Dim Yoyangkiho As String
        Dim Chart As String
        Dim Suname As String
        Dim Jumin As String
        Dim Ymd As String
        Dim Sunap As String
        Dim Filler As String
    End Structure
    ''' <summary>
    ''' A payslist header row after cleanup, filled by PaySListMakeRead or PayListMakeRead. Gunsu
    ''' and Sunap are zero-padded strings of 8 and 15 digits.
    ''' </summary>
    Friend Structure psList
        Dim No As Long
        Dim Saup As String
        Dim Yy As String
        Dim Chasu As String
        Dim ChasuIlyun As Int32
        Dim ChasuIlyunS As String
        Dim SaupNO As String
        Dim Sangho As String
        Dim Yoyangkiho As String
        Dim Daepyo As String
        Dim Tel As String
        Dim Ymd As String
        Dim Buseo As String
        Dim Damdang As String
        Dim DamdangTel As String
        Dim Symd As String
        Dim Eymd As String
        Dim Gunsu As String
        Dim Sunap As String
        Dim Jaryo As String
        Dim Filler As String
    End Structure
    ''' <summary>
    ''' Reads the first payslist row for the business, year and round without filtering on
    ''' psl_chasuilyun. It removes "-" from the name and representative fields, where
    ''' PaySListMakeRead removes spaces. Returns False and leaves ps unchanged when no row matches.
    ''' </summary>
    Public Function PayListMakeRead(ByVal Saup As String, ByVal SaupNO As String,
            ByVal YoyangNO As String, ByVal Yy As String,
            ByVal Chasu As String, ByVal ChasuIlyun As Integer,
            ByVal AddChasu As String, ByRef ps As psList) As Boolean
        Dim Rs As DataTable = Nothing, SQL As String = ""
        SQL = " SELECT * FROM payslist "
        SQL = SQL & " WHERE psl_saup = '" & MySqlHelper.EscapeString(Saup) & "' "
        SQL = SQL & " AND psl_year = '" & MySqlHelper.EscapeString(Yy) & "' "
        SQL = SQL & " AND psl_chasu = '" & MySqlHelper.EscapeString(Chasu) & "' "
        Rs = My_SELECT(myCon, SQL, WSREC.DBDir)
        If Rs.Rows.Count = 0 Then
            Rs.Dispose() : Rs = Nothing : Return False
        Else
            PayListMakeRead = True
        End If
        ' Rows(0) is used, so when several rows match, only the first one in the order MySQL
        ' returns them is taken.
        ps.No = Rs.Rows(0)("psl_no")
        ps.Saup = Trim(Rs.Rows(0)("psl_saup") & "")
        ps.Yy = Trim(Rs.Rows(0)("psl_year") & "")
        ps.Chasu = Trim(Rs.Rows(0)("psl_chasu") & "")

        ps.ChasuIlyun = Trim(Rs.Rows(0)("psl_chasuilyun") & "")
        ps.SaupNO = Replace(Trim(Rs.Rows(0)("psl_saupno") & ""), "-", "")
        ps.Yoyangkiho = Trim(Rs.Rows(0)("psl_yoyangkiho") & "")
        ps.Sangho = Replace(Trim(Rs.Rows(0)("psl_sangho") & ""), "-", "")
        ps.Daepyo = Replace(Trim(Rs.Rows(0)("psl_daepyo") & ""), "-", "")
        ps.Tel = Trim(Rs.Rows(0)("psl_tel") & "")
        ' The creation date is always today in yyyyMMdd form, not a stored value.
        ps.Ymd = Format(Now(), "yyyyMMdd")
        ps.Buseo = Trim(Rs.Rows(0)("psl_buseo") & "")
        ps.Damdang = Replace(Trim(Rs.Rows(0)("psl_damdang") & ""), " ", "")
        ps.DamdangTel = Trim(Rs.Rows(0)("psl_damdangtel") & "")
        ps.Symd = Replace(Trim(Rs.Rows(0)("psl_fymd") & ""), "-", "")
        ps.Eymd = Replace(Trim(Rs.Rows(0)("psl_lymd") & ""), "-", "")
        ps.Gunsu = Format(Rs.Rows(0)("psl_gunsu"), "00000000")
        ps.Sunap = Format(Rs.Rows(0)("psl_sunap"), "000000000000000")
        ps.Jaryo = Trim(Rs.Rows(0)("psl_jaryo") & "")

        Rs.Dispose() : Rs = Nothing

    End Function
    ''' <summary>
    ''' Returns False and shows a message on each failure: a non-numeric business code, a refused
    ''' overwrite or missing header in DirectoryCheck, a missing installer, or a failed build. A
    ''' non-empty SmSaupNo replaces the registration number from psl.
    ''' </summary>
    Public Function PayMake(ByVal psl As PaySList, Optional path As String = "", Optional sIndex As String = "", Optional Gubun As String = "", Optional FileName As String = "", Optional SmSaupNo As String = "") As Boolean
        Dim tMessage As String = ""
        Dim AddChasu As String = ""
        Dim Jaryo As String = ""
        PayMake = True
        Dim Saup As String
        Dim SaupNO As String
        Dim YoyangNO As String
        Dim Yy As String
        Dim Chasu As String
        Dim ChasuIlyun As Int32
        Saup = psl.Saup
        If Not IsNumeric(Saup) Then Msg("사업자 선택이 잘못되었습니다.!!", MessageBoxButtons.OK, 1, "") : PayMake = False : Exit Function
        SaupNO = psl.SaupNO
        If SmSaupNo <> "" Then SaupNO = SmSaupNo
        YoyangNO = psl.Yoyangkiho

        ' An empty sIndex defaults to "1", which is the value that lets PaySubmitReady copy a
        ' pre-2015 file into the ftax input folder.
        If sIndex = "" Then sIndex = "1"
        Yy = psl.Yy : Chasu = psl.Chasu : ChasuIlyun = psl.ChasuIlyun
        ' Jaryo is empty at this point, and DirectoryCheck builds its own folder from FileName.
        ' The target path for the file itself comes from the separate path argument passed to
        ' PaySubmitReady.
        If Not DirectoryCheck(Jaryo, Saup, SaupNO, YoyangNO, Yy, Chasu, ChasuIlyun, , FileName) Then PayMake = False : Exit Function
        ' Years are compared as strings, which gives the numeric order for four-digit years:
        ' "2014" < "2015" is True.
        If Yy < "2015" Then
            If Not ProgramInstall(tMessage) Then
                Msg(tMessage, MessageBoxButtons.OK, 1, "") : PayMake = False : Exit Function
            End If
        End If
        If PaySubmitReady(sIndex, Jaryo, Saup, SaupNO, YoyangNO, Yy, Chasu, ChasuIlyun, AddChasu, Gubun, path) Then
            Msg("[ " & FileName & " ] 경로에 " & vbCrLf & "의료비 소득공제 증빙자료가 생성되었습니다.!!", MessageBoxButtons.OK, 1, "")
        Else
            Msg("의료비 소득공제 증빙자료 생성 작업이 완료되지 않았습니다.!!", MessageBoxButtons.OK, 1, "")
            PayMake = False
        End If
    End Function
    ''' <summary>
    ''' Returns True at once when ftax.exe is already under Program Files. Otherwise it runs the
    ''' file named by downloadFromHTTP through the reflected clseXec type, or sets tMessage and
    ''' returns False when that file is not there.
    ''' </summary>
    Public Function ProgramInstall(Optional ByRef tMessage As String = "") As Boolean
        ProgramInstall = False
        If Dir(Environ("ProgramFiles") & "\ftax\ftax.exe") <> "" Then ProgramInstall = True : Exit Function
        Dim iniFilename As String
        iniFilename = downloadFromHTTP()
        If Dir(iniFilename) = "" Then tMessage = "설치프로그램이 없습니다." & vbCrLf & vbCrLf & "환경설정을 확인하세요.!!" : ProgramInstall = False : Exit Function
        Call DllReflection(".dll", "clseXec").eXec(iniFilename)
        ProgramInstall = True
    End Function
    Private Function downloadFromHTTP() As String
        Dim status As Integer
        If status = 0 Then Return ""
        Dim fName As String = BasePath & "\ftax2013setup.exe"
        If Dir(fName) <> "" Then Kill(fName)
        downloadFromHTTP = fName
    End Function
    ''' <summary>
    ''' Loads the header row again and requires department, staff member and staff phone. It then
    ''' writes one 300-character header line and one 100-character line per paysubmit row, as the
    ''' widths below add up, to path\Yy\Filename. DirectoryCheck must run first so that the folder
    ''' exists and any old file is gone.
    ''' </summary>
    Private Function PaySubmitReady(ByVal sIndex As String, ByVal PayDir As String, ByVal Saup As String, ByVal SaupNO As String,
            ByVal YoyangNO As String, ByVal Yy As String, ByVal Chasu As String,
            ByVal ChasuIlyun As Integer, ByVal AddChasu As String, ByRef Gubun As String, Optional path As String = "") As Boolean
        Dim tMessage As String = ""
        Dim SQL As String, Rs As DataTable
        Dim pslRec As New psList, pSubmitRec As New pSubmit
        Dim Filename As String, FullPath As String
        Dim wIlyun As String = Format(Val(ChasuIlyun), "00")
        Dim ciIndex, ciCnt As Integer
        If Not PaySListMakeRead(Saup, SaupNO, YoyangNO, Yy, Chasu, ChasuIlyun, AddChasu, pslRec) Then
            Msg(Yy & "년 차수 : " & Chasu & "차수 의 의료비 소득공제 제출자료가 없습니다.!!", MessageBoxButtons.OK, 1, "")
            PaySubmitReady = False : Exit Function
        End If
        If Trim(pslRec.Buseo) = "" Then Msg("담당부서가 입력되어 있지 않습니다.!!" & vbCrLf & "환경설정(사업자정보) 28번을 확인하세요.!!", MessageBoxButtons.OK, 1, "") : PaySubmitReady = False : Exit Function
        If Trim(pslRec.Damdang) = "" Then Msg("담당자가 입력되어 있지 않습니다.!!" & vbCrLf & "환경설정(사업자정보) 29번을 확인하세요.!!", MessageBoxButtons.OK, 1, "") : PaySubmitReady = False : Exit Function
        If Trim(pslRec.DamdangTel) = "" Then Msg("담당자 연락처가 입력되어 있지 않습니다. !!" & vbCrLf & "환경설정(사업자정보) 30번을 확인하세요.!!", MessageBoxButtons.OK, 1, "") : PaySubmitReady = False : Exit Function
        PaySubmitReady = True
        ' From 2015 on the name ends in ".D001". Earlier names have no extension here and get
        ' ".D001" only when they are copied into the ftax input folder.
        If pslRec.Yy >= "2015" Then
            Filename = "G0003_" + pslRec.SaupNO + pslRec.Yoyangkiho + pslRec.Symd + ".D001"
        Else
            Filename = "B01_" + pslRec.SaupNO + pslRec.Yoyangkiho + pslRec.Symd
        End If
        FullPath = PayDir + Filename
        Dim Txt As Integer = FreeFile
        Dim csvloc = path + "\" + Yy + "\" + Filename
        ' The writer opens in append mode with the Korean code page 949 that the field widths are
        ' counted in. If a file of the same name is still there, the new header and rows are added
        ' after the old content.
        Dim dc As New StreamWriter(csvloc, True, Encoding.GetEncoding(949))
        ' Header widths: 10+50+8+40+20+8+50+40+20+8+8+8+15+1+14 = 300. Gunsu and Sunap go through
        ' HRight and every other field through HLeft.
        dc.Write(HLeft(pslRec.SaupNO, 10, False))
        dc.Write(HLeft(pslRec.Sangho, 50, False))
        dc.Write(HLeft(pslRec.Yoyangkiho, 8, False))
        dc.Write(HLeft(pslRec.Daepyo, 40, False))
        dc.Write(HLeft(pslRec.Tel, 20, False))
        dc.Write(HLeft(pslRec.Ymd, 8, False))
        dc.Write(HLeft(pslRec.Buseo, 50, False))
        dc.Write(HLeft(pslRec.Damdang, 40, False))
        dc.Write(HLeft(pslRec.DamdangTel, 20, False))
        dc.Write(HLeft(pslRec.Symd, 8, False))
        dc.Write(HLeft(pslRec.Eymd, 8, False))
        dc.Write(HRight(pslRec.Gunsu, 8, False))
        dc.Write(HRight(pslRec.Sunap, 15, False))
        dc.Write(HLeft(pslRec.Jaryo, 1, False))
        dc.Write(HLeft(pslRec.Filler, 14, False))
        dc.WriteLine()

        ' The social number is decrypted in SQL as the alias psjumin and then passed through
        ' DecryptValue. Rows are written in ps_ilyun order.
        SQL = " SELECT *, " & Decryptsql("ps_jumin", "psjumin") & ", ps_enctype FROM paysubmit "
        SQL = SQL & " WHERE ps_pslno = " & CStr(pslRec.No) & " "
        SQL = SQL & " ORDER BY ps_ilyun ASC "
        Rs = My_SELECT(myCon, SQL, WSREC.DBDir)
        ' When there are no detail rows, the file holds only the header and the function still
        ' returns True.
        If Rs.Rows.Count = 0 Then GoTo LEND
        ciCnt = Rs.Rows.Count
        Dim ds As DataRow
        For Each row As DataRow In Rs.Rows
            ds = row
            ' Lets the form repaint and react between rows during a long export.
            Application.DoEvents()
            ciIndex = ciIndex + 1
            ' The sequence number is zero-padded to 8 digits, so 12 becomes "00000012".
            pSubmitRec.Ilyun = Format(Val(ds("ps_ilyun")), "00000000")
            pSubmitRec.Yoyangkiho = Trim(pslRec.Yoyangkiho)
            pSubmitRec.Chart = Trim(ds("ps_chart") & "")
            pSubmitRec.Suname = Replace(Trim(ds("ps_suname") & ""), " ", "")
            pSubmitRec.Jumin = DecryptValue(Trim(ds("psjumin") & ""), "")
            pSubmitRec.Ymd = Replace(Trim(ds("ps_ymd") & ""), "-", "")
            ' Jaryo "1" always uses the paid amount plus the non-covered amount. Otherwise, a
            ' visit before 20081001 whose ps_jiyeok is not "2" counts only the non-covered amount.
            If pslRec.Jaryo = 1 Then
                pSubmitRec.Sunap = ds("ps_sunap") + ds("ps_bigup")
            ElseIf pSubmitRec.Ymd < "20081001" And ds("ps_jiyeok") <> "2" Then
                pSubmitRec.Sunap = ds("ps_bigup")
            Else
                pSubmitRec.Sunap = ds("ps_sunap") + ds("ps_bigup")
            End If
            ' A negative amount is formatted with one zero fewer so that the minus sign keeps the
            ' field at 15 characters: -5 becomes "-00000000000005".
            If pSubmitRec.Sunap < 0 Then
                pSubmitRec.Sunap = Format(Val(pSubmitRec.Sunap), "00000000000000")
            Else
                pSubmitRec.Sunap = Format(Val(pSubmitRec.Sunap), "000000000000000")
            End If


            pSubmitRec.Filler = ""
            dc.Write(HLeft(pSubmitRec.Ilyun, 8, False))
            dc.Write(HLeft(pSubmitRec.Yoyangkiho, 8, False))
            dc.Write(HLeft(pSubmitRec.Suname, 40, False))
            dc.Write(HLeft(pSubmitRec.Jumin, 13, False))
            dc.Write(HLeft(pSubmitRec.Ymd, 8, False))
            dc.Write(HLeft(pSubmitRec.Sunap, 15, False))
            dc.Write(HLeft(pSubmitRec.Filler, 8, False))
            dc.WriteLine()
        Next
' Reached after the last row or straight from an empty result, so the writer is always closed
' before the copy below reads the file.
LEND:
        dc.Close()
        dc = Nothing
        Rs.Dispose()
        Rs = Nothing
        ' Before 2015, with sIndex 1, the finished file is also copied into ftax\input under
        ' Program Files with ".D001" added. DirectoryCheck has already cleared a file of that name
        ' there.
        If pslRec.Yy < "2015" Then
            If sIndex = 1 Then
                Dim userPrjt As String = Environ("ProgramFiles")
                FileCopy(csvloc, userPrjt & "\ftax\input\" & Filename & ".D001")

            End If
        End If

    End Function
    ''' <summary>
    ''' The PayDir argument is replaced by Filepath &amp; "\", and the year folder under it is
    ''' created if needed. Returns False if the payslist row is missing or if the user refuses to
    ''' overwrite an existing file.
    ''' </summary>
    Public Function DirectoryCheck(ByVal PayDir As String,
            ByVal Saup As String, ByVal SaupNO As String, ByVal YoyangNO As String, ByVal Yy As String,
            ByVal Chasu As String, ByVal ChasuIlyun As Integer,
            Optional ByVal AddChasu As String = "", Optional Filepath As String = "") As Boolean
        Dim Fso As Object, wIlyun As String = "", tFileName As String
        Dim iniFilename As String, userPrjt As String

        Dim Rs As DataTable, tFolder As String, tFile As String
        tFolder = ""
        Dim pslRec As New psList
        DirectoryCheck = True
        ChasuIlyun = ChasuIlyun
        wIlyun = Format(Val(wIlyun), "00")
        PayDir = Filepath & "\"
        If Not Directory.Exists(PayDir & Yy) Then Directory.CreateDirectory(PayDir & Yy)
        ' Confirms that a header row exists before any file is removed. Its Symd completes the
        ' file name.
        If Not PaySListMakeRead(Saup, SaupNO, YoyangNO, Yy, Chasu, ChasuIlyun, AddChasu, pslRec) Then
            MsgBox(Yy & "년 차수 : " & Chasu & "차수 의 의료비 소득공제 제출자료가 없습니다.!!", vbInformation, "샘 플 회 사 (주)") : DirectoryCheck = False : Exit Function
        End If
        If Yy >= "2015" Then
            ' Built from the SaupNO and YoyangNO arguments, with the same prefixes and order as
            ' PaySubmitReady uses for the name it writes.
            tFileName = "G0003_" + SaupNO + YoyangNO + pslRec.Symd
        Else
            tFileName = "B01_" + SaupNO + YoyangNO + pslRec.Symd
        End If

        ' Before 2015 the ftax and ftax\input folders are created if missing. Any earlier
        ' name.D001 in the input folder is deleted after the user confirms.
        If Yy < "2015" Then
            userPrjt = Environ("ProgramFiles")
            iniFilename = userPrjt & "\ftax\input\"

            If Dir(userPrjt & "\ftax\", FileAttribute.Directory) = "" Then
                MkDir(userPrjt & "\ftax\")
            End If
            If Dir(iniFilename, FileAttribute.Directory) = "" Then
                MkDir(iniFilename)
            End If

            ' Dir with the Directory attribute lists files as well as folders. GetAttr skips the
            ' folders, and the "." and ".." entries are passed over by name.
            tFile = Dir(iniFilename, FileAttribute.Directory)
            Do While tFile <> ""
                If Trim(tFile) <> "." And Trim(tFile) <> ".." Then
                    If (GetAttr(iniFilename & tFile) And FileAttribute.Directory) <> FileAttribute.Directory Then
                        If tFile = Trim(tFileName) & ".D001" Then
                            ' Choosing No stops the whole export. Files already deleted earlier in
                            ' this call stay deleted.
                            If Msg("사업자 번호 : " & SaupNO & "  차수 : " & Chasu & "  파일은 이미 존재합니다. 덮어 씌우시겠습니까?", MessageBoxButtons.YesNo, 1, "") = vbNo Then DirectoryCheck = False : Exit Function
                            Kill(iniFilename & tFile)
                        End If
                    End If
                End If
                tFile = Dir()
            Loop
        End If
        ' PaySubmitReady opens its file for appending, so deleting the existing file here keeps
        ' the new content from being added after the old. From 2015 on the match includes ".D001".
        tFile = Dir(PayDir + Yy & "\", FileAttribute.Directory)
        Do While tFile <> ""
            If Trim(tFile) <> "." And Trim(tFile) <> ".." Then
                If (GetAttr(PayDir + Yy & "\" & tFile) And FileAttribute.Directory) <> FileAttribute.Directory Then
                    If tFile = Trim(tFileName) & If(Yy >= "2015", ".D001", "") Then
                        If Msg("사업자 번호 : " & SaupNO & "  차수 : " & Chasu & "  파일은 이미 존재합니다. 덮어 씌우시겠습니까?", MessageBoxButtons.YesNo, 1, "") = vbNo Then DirectoryCheck = False : Exit Function
                        Kill(PayDir + Yy & "\" & tFile)
                    End If
                End If
            End If
            tFile = Dir()
        Loop


    End Function
    ''' <summary>
    ''' Same query as PayListMakeRead but also filtered on psl_chasuilyun. Returns False and leaves
    ''' ps unchanged when no row matches. PaySubmitReady and DirectoryCheck both depend on it, so
    ''' the header they write and the name they check come from one row.
    ''' </summary>
    Public Function PaySListMakeRead(ByVal Saup As String, ByVal SaupNO As String, ByVal YoyangNO As String,
            ByVal Yy As String, ByVal Chasu As String, ByVal ChasuIlyun As Integer, ByVal AddChasu As String, ByRef ps As psList) As Boolean
        Dim Rs As DataTable = Nothing, SQL As String = ""
        SQL = " SELECT * FROM payslist "
        SQL = SQL & " WHERE psl_saup = '" & MySqlHelper.EscapeString(Saup) & "' "
        SQL = SQL & " AND psl_year = '" & MySqlHelper.EscapeString(Yy) & "' "
        SQL = SQL & " AND psl_chasu = '" & MySqlHelper.EscapeString(Chasu) & "' "
        SQL = SQL & " AND psl_chasuilyun = " & ChasuIlyun & " "
        Rs = My_SELECT(myCon, SQL, WSREC.DBDir)
        If Rs.Rows.Count = 0 Then
            Rs.Dispose()
            Rs = Nothing
            Return False
        Else
            PaySListMakeRead = True
        End If
        ps.No = Rs.Rows(0)("psl_no")
        ps.Saup = Trim(Rs.Rows(0)("psl_saup") & "")
        ps.Yy = Trim(Rs.Rows(0)("psl_year") & "")
        ps.Chasu = Trim(Rs.Rows(0)("psl_chasu") & "")
        ps.ChasuIlyun = Rs.Rows(0)("psl_chasuilyun")
        ps.SaupNO = Replace(Trim(Rs.Rows(0)("psl_saupno") & ""), "-", "")
        ps.Yoyangkiho = Trim(Rs.Rows(0)("psl_yoyangkiho") & "")
        ps.Sangho = Replace(Trim(Rs.Rows(0)("psl_sangho") & ""), " ", "")
        ps.Daepyo = Replace(Trim(Rs.Rows(0)("psl_daepyo") & ""), " ", "")
        ps.Tel = Trim(Rs.Rows(0)("psl_tel") & "")
        ps.Ymd = Format(Now(), "yyyyMMdd")
        ps.Buseo = Trim(Rs.Rows(0)("psl_buseo") & "")
        ps.Damdang = Replace(Trim(Rs.Rows(0)("psl_damdang") & ""), " ", "")
        ps.DamdangTel = Trim(Rs.Rows(0)("psl_damdangtel") & "")
        ps.Symd = Replace(Trim(Rs.Rows(0)("psl_fymd") & ""), "-", "")
        ps.Eymd = Replace(Trim(Rs.Rows(0)("psl_lymd") & ""), "-", "")
        ' Val turns a non-numeric or empty count or amount into 0 before padding, so 37 becomes
        ' "00000037" and a missing amount becomes fifteen zeros.
        ps.Gunsu = Format(Val(Rs.Rows(0)("psl_gunsu")), "00000000")
        ps.Sunap = Format(Val(Rs.Rows(0)("psl_sunap")), "000000000000000")
        ps.Jaryo = Trim(Rs.Rows(0)("psl_jaryo") & "")
        ' Reset so that the 14-character header filler field is written from an empty value.
        ps.Filler = ""

        Rs.Dispose()
        Rs = Nothing

    End Function
End Module
