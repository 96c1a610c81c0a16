' Loads a patient's inpatient admission into this form and fills its lists and grids. ibwonLoad
' clears the form, loads the current or requested admission into _billingRecord, sets the status
' label, then fills the admission list, history grid and care-detail grid and focuses the last
' care row. Most helpers build MySQL text from escaped values, run it through My_SELECT on myCon,
' and on failure log the statement with ErrLog2 and return a fixed fallback. _billingRecord is the
' shared state: it must be filled before the display steps, because every later call reads it.
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports FarPoint.Win.Spread.CellType
Imports pelnodexVarSetup.clsVarSetup
Imports pelnodexModels
Imports System.Data.DataTable
Imports System.Windows.Forms
Imports System.ComponentModel
Imports pelnodexModCommon.modCommon
Imports MySql.Data.MySqlClient

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every value placed inside a quoted SQL literal in this file goes through here first. Nothing
    ''' becomes an empty literal, and anything else is passed to MySqlHelper.EscapeString so that
    ''' quotes and backslashes cannot end the literal.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(Value)
    End Function

    ''' <summary>
    ''' Returns True when the admission has no ich rows with ch_jabo below '1', and False when it
    ''' has at least one. A failed query also returns True, so the caller treats an error the same
    ''' as having no rows.
    ''' </summary>
    Private Function consultOnlySeek(ByVal Chart As String, ByVal Ibymd As String) As Boolean

        '해당 입원에 외래 데이타 존재유무를 확인한다.       ( 존재하면 > 0 )

        Dim myDt As DataTable = Nothing
        Dim mySql As String = ""
        Dim myResult As Boolean

        Try
            mySql = " SELECT * FROM ich "
            mySql &= " WHERE ch_chart = '" & EscapeSqlValue(Chart) & "' "
            mySql &= " AND ch_ibymd = '" & EscapeSqlValue(Ibymd) & "' "
            mySql &= " AND ch_jabo < '1' "
            myDt = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return True  '없으면
        End Try

        ' An empty result gives True; any matching row gives False.
        If myDt.Rows.Count = 0 Then
            myResult = True  '없으면
        Else
            myResult = False
        End If

        myDt.Dispose()
        myDt = Nothing

        Return myResult

    End Function

    ''' <summary>
    ''' Builds the per-patient history table name and ensures the table exists through TableExist
    ''' before returning it. Numeric charts are grouped into blocks of 1000: chart 12345 gives 12345
    ''' \ 1000 = 12, then (12 + 1) * 1000 = 13000, so the table is "d00013000", or "hd00013000" when
    ''' Hanbang is set.
    ''' </summary>
    Private Function ddTableName(ByVal Chart As String, Optional ByVal Hanbang As Boolean = False) As Object

        Dim myNum As String
        Dim myTable As String = ""
        If IsNumeric(Chart) = True Then
            myNum = CStr(((CLng(Chart) \ 1000) + 1) * 1000)                               '환자 등록번호 천 단위에 +1한 수
            myNum = Format(myVal(myNum), "00000000")
        Else
            ' A non-numeric chart is used as the suffix as it stands, without grouping or padding.
            myNum = Chart
        End If

        If Hanbang = True Then      '한방
            myTable = "hd" + myNum
            TableExist(myCon, "hhistory", WSREC.DBDir, myTable, True)
        Else
            myTable = "d" + myNum
            TableExist(myCon, "history", WSREC.DBDir, myTable, True)
        End If

        Return myTable

    End Function

    ''' <summary>
    ''' Rebuilds the public-assistance combo from scratch. The first character of each item is the
    ''' code that gongsangSeek returns, such as 4, 7, C, E or F.
    ''' </summary>
    Private Sub GongSangAdd()

        With cmbGongsang.Items
            .Clear()
            .Add("0 무")
            .Add("1 공 상 진 료")
            .Add("4 보훈(수급권자)")
            .Add("7 보훈(무자격자)")
            .Add("8 6.25참전및 예비역장군")
            .Add("9 군인및 공무원")
            .Add("C 차상위1종(희귀질환)")
            .Add("E 차상위2종(만성질환,18세미만)")
            .Add("F 차상위2종장애인(만성질환,18세미만)")
            .Add("H 희귀난치성질환 지원대상자")
            .Add("G 긴급복지의료 지원대상자")
        End With

    End Sub

    ''' <summary>
    ''' Checks two message categories in order. "G" wins when it yields 4 or 7, and that value is
    ''' returned untrimmed. Otherwise "3" is checked, where C, E or F in either case is returned as
    ''' read, and any other result falls back to "0".
    ''' </summary>
    Private Function gongsangSeek(ByVal Chart As String, ByVal Jumin As String, ByVal Suname As String, ByVal Ymd As String) As String

        Dim myMemo As String = ""

        myMemo = nMsgDisSeek("G", Jumin, Ymd, Suname)
        If Trim(myMemo) = "4" Or Trim(myMemo) = "7" Then
            Return myMemo
        End If

        myMemo = nMsgDisSeek("3", Jumin, Ymd, Suname)
        Select Case UCase(myMemo)
            Case "C", "E", "F"
                Return myMemo
            Case Else
                Return "0"
        End Select

    End Function

    ''' <summary>
    ''' Fills the group combo with "code name" items taken from kt rows whose kt_code lies strictly
    ''' between '4800' and '4900' as strings. The code is characters 3 to 4, so kt_code '4812' lists
    ''' as "12 …".
    ''' </summary>
    Private Sub GroupLoad()

        Dim myDt As DataTable = Nothing
        Dim mySql As String = ""
        Dim myVal As String

        cmbGroup.Items.Clear()

        Try
            mySql = " SELECT MID(kt_code, 3, 2) AS igroup, kt_myung FROM kt "
            mySql &= " WHERE kt_code > '4800' "
            mySql &= " AND kt_code < '4900' "
            mySql &= " ORDER BY kt_code ASC "
            myDt = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            ' On a query failure the combo is left empty, because it was cleared above.
            Exit Sub
        End Try

        If myDt.Rows.Count > 0 Then
            For Each row As DataRow In myDt.Rows
                myVal = Trim(row("iGroup") & "")
                cmbGroup.Items.Add(myVal & " " & Trim(row("kt_myung") & ""))
            Next
        End If

        myDt.Dispose()
        myDt = Nothing

    End Sub

    ''' <summary>
    ''' Appends one history row at index Row, growing the sheet to Row + 1 rows, and then advances
    ''' the caller's Row by one so that repeated calls fill consecutive rows.
    ''' </summary>
    Private Sub hisSpreadInsert(ByRef Row As Integer, ByVal Fymd As String, ByVal Ibymd As String, ByVal Teymd As String, ByVal Jinchal As String, ByVal bsCode As String, ByVal Chojae As String, ByVal oIbymd As String)

        With sprIb.ActiveSheet

            .RowCount = Row + 1

            .Cells(Row, 0).Value = Fymd
            .Cells(Row, 1).Value = Ibymd
            .Cells(Row, 2).Value = Teymd
            .Cells(Row, 3).Value = Trim(Jinchal)
            .Cells(Row, 4).Value = ""

            If bsCode <> "" Then
                ' Splits the code into 3/4/2 pieces and skips character 8. "1234567890" shows as
                ' "123/4567/90".
                .Cells(Row, 4).Value = Mid(bsCode, 1, 3) & "/" & Mid(bsCode, 4, 4) & "/" & Mid(bsCode, 9, 2)
            End If

            '초진 구분
            Select Case Chojae
                ' Codes outside 1 to 8 leave the visit-type column unset.
                Case "1"
                    .Cells(Row, 5).Value = "초     진"
                    Exit Select
                Case "2"
                    .Cells(Row, 5).Value = "재     진"
                    Exit Select
                Case "3"
                    .Cells(Row, 5).Value = "심야초진"
                    Exit Select
                Case "4"
                    .Cells(Row, 5).Value = "심야재진"
                    Exit Select
                Case "5"
                    .Cells(Row, 5).Value = "가산초진"
                    Exit Select
                Case "6"
                    .Cells(Row, 5).Value = "가산재진"
                    Exit Select
                Case "7"
                    .Cells(Row, 5).Value = "무료진찰"
                    Exit Select
                Case "8"
                    .Cells(Row, 5).Value = "기     타"
                    Exit Select
            End Select
            ' The date is shown with dashes: a value of 8 digits becomes yyyy-mm-dd.
            .Cells(Row, 6).Value = Format(myVal(oIbymd), "0000-00-00")

        End With

        Row = Row + 1

    End Sub

    ''' <summary>
    ''' Handles Enter on the admission-date box. It pads a numeric chart to 8 digits, strips dashes
    ''' from the date, and reloads only when both values are present.
    ''' </summary>
    Public Sub IbDayKeydown()

        Dim myChart As String

        With Me
            myChart = Trim(.txtChart.Text)
            If IsNumeric(myChart) Then
                myChart = Format(myVal(myChart), "00000000")
            End If
            If Trim(myChart) = "" Then Exit Sub
            Dim myint As String = Replace(.IbDateInput.Text, "-", "")
            If Trim(myint) <> "" Then
                ibwonLoad(myChart, myint)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Reports whether the chart in txtChart has any admission row whose it_gubun is not '2'. The
    ''' first returned row's it_ibymd is passed back through Ibymd, which is set to an empty string
    ''' when no such row exists or the query fails.
    ''' </summary>
    Public Function IbIngChk(Optional ByRef Ibymd As String = "") As Boolean

        Dim myDt As DataTable = Nothing
        Dim mySql As String = ""
        Dim myYmd2 As String = Replace(dtpYmd1.Text, "-", "")
        Dim myChart As String = Format(myVal(Trim(txtChart.Text)), "00000000")
        Dim myResult As Boolean

        Try
            mySql = " SELECT it_ibymd FROM it "
            mySql &= " WHERE it_chart = '" & EscapeSqlValue(myChart) & "'  "
            mySql &= " AND it_gubun <> '2' "
            myDt = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return False
        End Try

        If myDt.Rows.Count > 0 Then
            myResult = True
            Ibymd = myDt.Rows(0)("it_ibymd") & ""
        Else
            myResult = False
            Ibymd = ""
        End If

        myDt.Dispose()
        myDt = Nothing

        Return myResult

    End Function

    ''' <summary>
    ''' Fills the admission history grid. For each it row of the chart, in admission order, it reads
    ''' that admission's ich rows with ch_gubun '2' by start date and passes each row to reIbwonSeek
    ''' with the shared Row counter. Returns False when there are no admissions or either query
    ''' fails, which stops filling partway through.
    ''' </summary>
    Public Function IbwonHistoryLoad(ByVal Chart As String) As Boolean

        Dim myDt As DataTable = Nothing
        Dim mySql As String = ""
        Dim myDt2 As DataTable = Nothing
        Dim mySql2 As String = ""

        Try
            mySql = " SELECT it_fymd, it_ibymd, it_teymd, it_jinchal, it_bscode, it_chojae "
            mySql &= " FROM it "
            mySql &= " WHERE it_chart = '" & EscapeSqlValue(Chart) & "' "
            mySql &= " ORDER BY it_fymd ASC, it_ibymd ASC "
            myDt = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return False
        End Try

        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            myDt = Nothing
            Return False
        End If

        Dim Row As Integer = 0
        Dim myFymd As String
        Dim myIbymd As String
        Dim myJinchal As String
        Dim myBscode As String
        Dim myChojae As String
        Dim myCYmd1 As String
        Dim myCYmd2 As String
        Dim myConOnly As Boolean

        With sprIb.ActiveSheet
            For Each row1 As DataRow In myDt.Rows

                myFymd = Trim(row1("it_fymd") & "")
                myIbymd = Trim(row1("it_ibymd") & "")
                myJinchal = Trim(row1("it_jinchal") & "")
                myBscode = Trim(row1("it_bscode") & "")
                myChojae = Trim(row1("it_chojae") & "")
                ' When consultOnlySeek returns True, the ch_jabo filter below is dropped, so all
                ' ch_gubun '2' rows are shown.
                myConOnly = consultOnlySeek(Chart, myIbymd)

                '진료내역 read
                Try
                    mySql2 = " SELECT * FROM ich "
                    mySql2 &= " WHERE ch_chart = '" & EscapeSqlValue(Chart) & "' "
                    mySql2 &= " AND ch_ibymd = '" & EscapeSqlValue(myIbymd) & "' "
                    mySql2 &= " AND ch_gubun = '2' "
                    If myConOnly = False Then
                        mySql2 &= " AND ch_jabo < '1' "
                    End If
                    mySql2 &= " ORDER BY ch_startymd ASC "
                    myDt2 = My_SELECT(myCon, mySql2, WSREC.DBDir)
                Catch ex As Exception
                    ErrLog2(mySql2, True)
                    Return False
                End Try

                If myDt2.Rows.Count > 0 Then

                    For Each rowj As DataRow In myDt2.Rows
                        myCYmd1 = Trim(rowj("ch_startymd") & "")
                        myCYmd2 = Trim(rowj("ch_endymd") & "")
                        reIbwonSeek(Row, Chart, myFymd, myIbymd, myCYmd2, myBscode, myJinchal, myChojae, myCYmd1)
                    Next

                End If

                myDt2 = Nothing

            Next
        End With

        myDt.Dispose()
        myDt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Looks for an admission covering Ymd: admitted on or before Ymd, and either not discharged
    ''' (it_gubun not '2') or discharged on or after Ymd. The yyyyMMdd strings compare in date
    ''' order. Unless notDataRead is set, the first match is loaded into _billingRecord through its
    ''' it_auto key.
    ''' </summary>
    Private Function ibwonIngSeek(ByVal Chart As String, ByVal Ymd As String, Optional ByVal notDataRead As Boolean = False) As Boolean

        Dim myDt As DataTable = Nothing
        Dim mySql As String = ""
        Dim Auto As Double

        Try
            mySql = " SELECT *, " & Decryptsql("it_jumin", "itjumin") & " FROM it "
            mySql &= " WHERE it_chart = '" & EscapeSqlValue(Chart) & "' "
            mySql &= " AND it_ibymd <= '" & EscapeSqlValue(Ymd) & "' "
            mySql &= " AND ( it_gubun <> '2' "
            mySql &= " OR ( it_gubun = '2' AND it_teymd >= '" & EscapeSqlValue(Ymd) & "' )) "
            myDt = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(mySql, True)
            Return False
        End Try

        If myDt.Rows.Count = 0 Then
            myDt.Dispose()
            myDt = Nothing
            Return False
        Else
            If notDataRead = True Then
                ' In check-only mode, a patient whose discharge date equals Ymd does not count as
                ' still admitted.
                If Trim(myDt.Rows(0)("it_teymd") & "") = Trim(Ymd) Then
                    myDt.Dispose()
                    myDt = Nothing
                    Return False
                End If
            Else
                Auto = myDt.Rows(0)("it_auto")

                '입원 정보
                Call itReadFromAuto(_billingRecord, Auto)
            End If
        End If

        myDt.Dispose()
        myDt = Nothing

        Return True

    End Function

    ''' <summary>
    ''' Entry point for showing a patient. Clear runs first so that nothing from the previous
    ''' patient remains. With Ibymd, that admission is read by chart and date; without it, the
    ''' admission covering today is looked for. If neither is found, only personal data is loaded
    ''' and the patient is labelled as not admitted.
    ''' </summary>
    Public Function ibwonLoad(ByVal Chart As String, Optional ByVal Ibymd As String = "", Optional ByVal ibwonJupsu As Boolean = False) As Boolean

        Dim myInputymd As String = Format(Date.Now, "yyyyMMdd")

        Call Clear()

        '입원중
        If Trim(Ibymd) <> "" Then
            If itReadFromChart(_billingRecord, Chart, Ibymd, ibwonJupsu) = False Then
                If injukSeek_It(Chart, Ibymd) = False Then  '인적사항 Read

                    Msg("인적사항을 확인하세요.!!", MessageBoxButtons.OK, 1, "")

                    Return False
                End If

                Me.lblIb.Text = " ☆ 미 입원중인 환자입니다.!!"
                Me.lblIb.ForeColor = Color.FromArgb(255, 192, 192)

            Else
                ' A non-empty discharge date on or before today labels the patient as discharged;
                ' otherwise the patient counts as admitted.
                If Trim(_billingRecord.Teymd) <> "" And Trim(_billingRecord.Teymd) <= Trim(myInputymd) Then
                    Me.lblIb.Text = " ☆ 퇴원완료된 환자입니다.!!"
                    Me.lblIb.ForeColor = Color.White
                Else
                    Me.lblIb.Text = " ☆ 입원중인 환자입니다.!!"
                    Me.lblIb.ForeColor = Color.FromArgb(255, 255, 192)
                End If
            End If

        Else    '입원미정일 경우

            If ibwonIngSeek(Chart, myInputymd) = False Then '입원중 Check

                If injukSeek_It(Chart, myInputymd) = False Then  '인적사항 Read

                    Msg("인적사항을 확인하세요.!!", MessageBoxButtons.OK, 1, "")

                    Return False
                End If

                Me.lblIb.Text = " ☆ 미 입원중인 환자입니다.!!"
                Me.lblIb.ForeColor = Color.FromArgb(255, 192, 192)
            Else
                If Trim(_billingRecord.Teymd) <> "" And Trim(_billingRecord.Teymd) <= Trim(myInputymd) Then
                    Me.lblIb.Text = " ☆ 퇴원완료된 환자입니다.!!"
                    Me.lblIb.ForeColor = Color.White
                Else
                    Me.lblIb.Text = " ☆ 입원중인 환자입니다.!!"
                    Me.lblIb.ForeColor = Color.FromArgb(255, 255, 192)
                End If
            End If

        End If

        Dim myGubun As String

        '퇴원된 환자는 입퇴원완료된 환자를 확인할 수 없도록 막는다.
        If UCase(WSREC.Setup153) = "Y" And Trim(_billingRecord.Gubun) = "2" And Trim(_billingRecord.Ing) = "1" Then
            myGubun = UCase(CurrentUser.Part)
            Select Case myGubun
                Case "8", "9"   '원무, 주임 
                Case "0"    '미지정
                    Msg("입퇴원완료된 환자를 확인할 권한이 없습니다.!!", MessageBoxButtons.OK, 1, "")
                    Call Clear()
                    Return False
            End Select
        End If

        '입원리스트 조회
        Application.DoEvents()
        InjukRead(_billingRecord.Chart, _billingRecord.Yuhyung, _billingRecord.Ibymd, _billingRecord.Teymd) '환자의 입원리스트 readonly

        itDisplay()                                 '입원정보 출력
        IbwonHistoryLoad(_billingRecord.Chart)      '입원내역 조회
        sunapList()                                 '선택진료 데이타 조회

        ' Auto 0 means no stored admission record was loaded. The previous-stay view then depends
        ' on whether the care site on today's date is a long-term-care site.
        If _billingRecord.Auto = 0 Then
            If isYoyangHospital(myInputymd) = True Then
                prevIlsuShow(False)
            Else
                prevKumakShow()
            End If
        End If

        ' A saved admission shows its care rows; otherwise a blank new-entry display is built.
        If _billingRecord.Auto > 0 Then
            chDisplay()                 '진료내역 출력
        Else
            newDisplay() '입원정보 출력
        End If

        With sprChung.ActiveSheet
            ' Selects the 진료마감 cell on the last row that holds data, and scrolls so that row sits
            ' about 18 rows below the top of the view, ready for the next entry.
            Dim lastRow As Integer = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            .SetActiveCell(lastRow, .Columns("진료마감").Index)
            sprChung.SetViewportTopRow(0, lastRow - 18)
        End With

        sprChung.Focus()        '진료내역 기록위해


        Return True

    End Function

    ''' <summary>
    ''' Finds the care sites with a doctor active on Ymd: no stop date and started by Ymd, or a stop
    ''' date on or after Ymd. Only the lowest site code is checked, and its kSetup4 flag decides the
    ''' result. A failing query here is not caught and reaches the caller.
    ''' </summary>
    Private Function isYoyangHospital(ByVal Ymd As String) As Boolean

        '입원일자 기준 요양사업장 체크
        Dim mySql = " SELECT DISTINCT doctor_saup FROM doctor "
        mySql &= " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & EscapeSqlValue(Ymd) & "' ) "
        mySql &= " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & EscapeSqlValue(Ymd) & "' AND doctor_jungji >= '" & EscapeSqlValue(Ymd) & "' )) "
        mySql &= " ORDER BY doctor_saup ASC "

        Dim myDt As DataTable
        myDt = My_SELECT(myCon, mySql, WSREC.DBDir)

        If myDt.Rows.Count < 1 Then
            myDt.Dispose()
            myDt = Nothing
            Return False
        End If

        Dim myGubun As String = Trim(myDt.Rows(0)("doctor_saup") & "")

        myDt.Dispose()
        myDt = Nothing

        Return IIf(UCase(WKSREC(myGubun).kSetup4) = "Y", True, False)

    End Function

    ''' <summary>
    ''' Gives a single cell of the care grid its own editable combo of sanghae codes. The first
    ''' letter of each item is its code, and the list starts with a blank entry.
    ''' </summary>
    Public Sub sanghaeComboSet(ByVal Row As Long, ByVal Col As Long, ByVal Yuhyung As String)

        Dim fpSheet As FarPoint.Win.Spread.SheetView = Me.sprChung.ActiveSheet

        Dim ct1 As New ComboBoxCellType

        ct1.Editable = True
        ct1.ListWidth = 200

        ct1.Editable = True
        ' Type "07" adds option U, for a different accident during treatment; every other type
        ' gets the same list without it.
        If Trim(Yuhyung) = "07" Then
            ct1.Items = New String() {"", "C 양한방협진", "D 자연분만중 기왕증진료", "E 정신과입원중 타상병진료", "F 암,중증,산정특례 타상병진료", "G 산모명세서와 분리청구하는 신생아 진료분", "I 희귀난치성질환자 타상병진료", "M 투석정액, 틀니 타상병진료", "O 의료급여정액 타상병진료", "U 주된 사고로 진료 중 다른 사고에 대한 진료", "4 기타 타상병진료"}
        Else
            ct1.Items = New String() {"", "C 양한방협진", "D 자연분만중 기왕증진료", "E 정신과입원중 타상병진료", "F 암,중증,산정특례 타상병진료", "G 산모명세서와 분리청구하는 신생아 진료분", "I 희귀난치성질환자 타상병진료", "M 투석정액, 틀니 타상병진료", "O 의료급여정액 타상병진료", "4 기타 타상병진료"}
        End If

        '콤보 열었을때 해당하는 옵션을 찾는기능사용
        ct1.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter

        fpSheet.Cells(Row, Col).CellType = ct1

    End Sub
End Class
