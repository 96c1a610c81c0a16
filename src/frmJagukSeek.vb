' Lists inpatient claim records whose claim end date falls in the current month and, on demand,
' checks each insurance patient's eligibility against the stored claim data, highlighting any
' field that differs. The button handlers go through MyungDanLoad, which checks setup values and
' disables buttons, to IbwonList. IbwonList queries the claims, fills in business names and
' decrypted resident numbers, and has SpreadDisplay write the grid and park a chungRecord in each
' row's Tag. It then walks the rows, using nMsgDisSeek for special-case codes and, when checking,
' careRequest to send a request and careRead to read the stored reply. The grid, the row Tags and
' the globals WSREC, WKSREC and myCon are the shared state, so SpreadDisplay must run before the
' row loop that reads the Tags.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon
Imports pelnodexModComSpread

Public Class frmJagukSeek
    ''' <summary>
    ''' Per-row snapshot of one claim as loaded from the database, kept in the grid row's Tag so the
    ''' eligibility loop can compare stored values with the check results.
    ''' </summary>
    Private Structure chungRecord
        Dim Saup As String
        Dim Chart As String
        Dim Yuhyung As String
        Dim Suname As String
        Dim Jumin As String
        Dim Jinchal As String
        Dim Saupkiho As String
        Dim saupkihoName As String
        Dim Gongsang As String
        Dim FIbymd As String
        Dim Ibymd As String
        Dim Startymd As String
        Dim Endymd As String
        Dim Gubun As String
        Dim Jabo As String
        Dim Jongbl As String
        Dim motherJumin As String
        Dim motherName As String

        ''' <summary>
        ''' scrR holds the eligibility result read for the claim start day, ecrR the one for the
        ''' second check day (today, or the claim end if that is earlier).
        ''' </summary>
        Dim scrR As careRecord
        Dim ecrR As careRecord
        Dim Bigo As String
    End Structure

    ''' <summary>
    ''' Eligibility values for one check day, filled by careRead from nmessage2 and nmsgdis; empty
    ''' strings mean nothing was found.
    ''' </summary>
    Private Structure careRecord
        Dim Yuhyung As String
        Dim Jongbl As String
        Dim Saupkiho As String
        Dim Gongsang As String
        Dim Chymd As String
        Dim Symd As String
        Dim Eymd As String
    End Structure

    Private Sub btnMyungDanSearch_Click(sender As Object, e As System.EventArgs) Handles btnMyungDanSearch.Click
        MyungDanLoad()
    End Sub
    ''' <summary>
    ''' CareSeek False only reloads the list; True also runs the eligibility check, which first
    ''' needs the institution ID and password (Setup62, Setup63), the user IP (Setup159) and the
    ''' user resident number (Setup160) to be non-blank, otherwise it shows a message and stops
    ''' before touching the grid.
    ''' </summary>
    Private Sub MyungDanLoad(Optional ByVal CareSeek As Boolean = False)
        If CareSeek Then
            If Trim(WSREC.Setup62) = "" Or Trim(WSREC.Setup63) = "" Then
                Msg("Server Setup(79번,80번) 의 요양기관ID와 PassWord를 입력해주세요.!!!", MessageBoxButtons.OK, 1, "")
                Return
            ElseIf Trim(WSREC.Setup159) = "" Then
                Msg("Client Setup(102번) 의 건강보험 자격확인 사용자 IP를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                Return
            ElseIf Trim(WSREC.Setup160) = "" Then
                Msg("Client Setup(103번) 의 건강보험 자격확인 사용자 주민번호를 확인하세요.!!!", MessageBoxButtons.OK, 1, "")
                Return
            End If
        End If
        controlEnabled(False)

        Call IbwonList(CareSeek)

        controlEnabled(True)
    End Sub

    Private Sub controlEnabled(ByVal nEnabled As Boolean)
        '자격조회 중간에 기존 조회가 실행되면서 입원중인 내원객이 퇴원조회 되어 체크해제 잘못 처리되므로 막는다.
        btnJaguk.Enabled = nEnabled
        btnMyungDanSearch.Enabled = nEnabled
        btnMyungDanPrint.Enabled = nEnabled
        btnExcel.Enabled = nEnabled
    End Sub

    ''' <summary>
    ''' Escapes a value for embedding inside single quotes in MySQL text; appending an empty string
    ''' turns Nothing into "" before escaping.
    ''' </summary>
    Private Function SqlStr(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value & "")
    End Function

    ''' <summary>
    ''' Rebuilds the grid from scratch. It runs one claim query, enriches each row in the DataTable,
    ''' and then displays it. When careSeek is True, each insurance row is also checked twice, at
    ''' claim start and at today or the claim end, and the result is compared with the stored
    ''' values.
    ''' </summary>
    Private Sub IbwonList(ByVal careSeek As Boolean)
        Dim dT As DataTable
        Dim sQry As String
        Dim oRec As New chungRecord
        Dim Ymd As String
        Dim sItJumin As String
        Dim format_string As String
        Dim strToday As String

        Dim careChange As Boolean

        format_string = "yyyyMMdd"
        Ymd = Format(dtpYmd.Value, format_string)

        ' Clears both the contents and the row count so no stale row or Tag survives into the new
        ' list.
        With sprMyungdan.Sheets(0)
            If .RowCount > 0 Then .ClearRange(0, 0, .RowCount - 1, .ColumnCount - 1, True)
            .RowCount = 0
        End With
        cBar.IsRunning = True
        cBar.Visible = True

        ' The leading constant 1 becomes the first grid column, later turned into a checkbox; the
        ' CASE expressions turn type, status and admission-kind codes into display text.
        sQry = "SELECT 1, a1.it_chart,  a2.ch_simchk, a2.ch_etc10,  "
        sQry += vbCrLf & " CASE WHEN ch_yuhyung='04' then  '보험'"
        sQry += vbCrLf & "			WHEN ch_yuhyung='05' then '급여'"
        sQry += vbCrLf & "			WHEN ch_yuhyung='06' then '일반'"
        sQry += vbCrLf & "			WHEN ch_yuhyung='07' then '자보'"
        sQry += vbCrLf & "			WHEN ch_yuhyung='08' then '산재'"
        sQry += vbCrLf & "			WHEN ch_yuhyung='09' then '보험100%' "
        sQry += vbCrLf & " END yuhyungmyung, a2.ch_yuhyung,"
        ' The resident number is decrypted in SQL under the alias itjumin and is decrypted again
        ' with DecryptValue in the row loop below.
        sQry += vbCrLf & " c.wj_csuname, " & Decryptsql("a1.it_jumin", "itjumin") & ", str_to_date(a1.it_fymd,'%Y%m%d') as fymd, " _
            & " str_to_date(a1.it_ibymd,'%Y%m%d') as ibymd, "
        sQry += vbCrLf & " str_to_date(a2.ch_startymd,'%Y%m%d') as symd, str_to_date(a2.ch_endymd,'%Y%m%d') as eymd , "
        sQry += vbCrLf & " CASE WHEN a2.ch_gubun = 1 THEN '분리' "
        sQry += vbCrLf & "			WHEN a2.ch_gubun =2 THEN '퇴원' "
        sQry += vbCrLf & "			ELSE '계속' END as ch_gubun, "
        sQry += vbCrLf & " CASE WHEN a2.ch_jabo = 1 THEN '타유형입원중' "
        sQry += vbCrLf & "			WHEN a2.ch_jabo =2 THEN '정신과협진' "
        sQry += vbCrLf & "			WHEN a2.ch_jabo =3 THEN '타상병진료' "
        sQry += vbCrLf & "			WHEN a2.ch_jabo =4 THEN '양한방협진' "
        sQry += vbCrLf & "			WHEN a2.ch_jabo =5 THEN '보훈일반질환' "
        sQry += vbCrLf & "			ELSE ' ' END as ch_jabo, "
        sQry += vbCrLf & " a1.it_jinchal, CASE WHEN a2.ch_etc2 > 0 then a2.ch_etc2 "
        sQry += vbCrLf & "							ELSE ' ' END as ch_etc2 , "
        ' Takes the business code from the newest bh record for this chart whose type is not above
        ' the claim type and whose change day is on or before the claim start day.
        sQry += vbCrLf & " (SELECT bh_saupkiho FROM bh "
        sQry += vbCrLf & "	 WHERE bh_chart = it_chart "
        sQry += vbCrLf & "		AND bh_yuhyung <= a2.ch_yuhyung "
        sQry += vbCrLf & "		AND bh_chymd <= a2.ch_startymd "
        sQry += vbCrLf & "	ORDER BY bh_chymd DESC LIMIT 1 ) as bh_saupkiho,"
        ' jh_saupmyung is a blank placeholder column so the loop below can write the business name
        ' into the DataTable before display.
        sQry += vbCrLf & "  ' ' as jh_saupmyung, c.wj_etc3, c.wj_etc6, "
        sQry += vbCrLf & "  CASE WHEN a1.it_gongsang <>'0' THEN a1.it_gongsang "
        sQry += vbCrLf & "			ELSE ' ' END it_gongsang "
        sQry += vbCrLf & " FROM it a1, ich a2, wj c "
        sQry += vbCrLf & " WHERE a1.it_auto = a2.ch_itauto"
        sQry += vbCrLf & " AND a2.ch_chart = c.wj_chart "
        ' Only claims whose end date begins with the current year and month from the system clock
        ' are listed; the date picker value does not filter this query.
        sQry += vbCrLf & " AND left(a2.ch_endymd,6)  = '" & Format(Now, "yyyyMM") & "' "
        sQry += vbCrLf & " AND a2.ch_jabo = '0' "
        ErrLog2(sQry, False)
        dT = My_SELECT(myCon, sQry, "")
        ' With no claims, the grid stays empty and the progress bar is hidden.
        If dT.Rows.Count = 0 Then
            dT.Dispose()
            dT = Nothing
            cBar.Visible = False
            Return
        End If

        ' DoEvents keeps the form painting during the per-row lookups; the buttons were disabled
        ' by the caller so a second load cannot start in between.
        For Each dR As DataRow In dT.Rows
            System.Windows.Forms.Application.DoEvents()

            ' sItJumin holds the business code here. The name is looked up in jh only when a code
            ' exists, and the first matching row wins.
            sItJumin = Trim(dR.Item("bh_saupkiho") & "")
            If sItJumin <> "" Then
                sQry = " SELECT jh_saupmyung FROM jh "
                sQry = sQry & " WHERE jh_saupkiho = '" & SqlStr(sItJumin) & "' "
                Dim jhT As DataTable = My_SELECT(myCon, sQry, "")
                If (jhT.Rows.Count > 0) Then
                    Dim DR1() As DataRow = jhT.Select()
                    dR.Item("jh_saupmyung") = Trim(DR1(0).Item("jh_saupmyung") & "")
                End If
            End If
            ' Uses the key in WSREC.Setup237 and writes the result back so SpreadDisplay reads the
            ' decrypted value from itjumin.
            Dim wJumin As String = DecryptValue(Trim(dR.Item("itjumin")), WSREC.Setup237)
            dR.Item("itjumin") = wJumin

        Next

        SpreadDisplay(dT)

        With sprMyungdan.Sheets(0)
            ' Column 0 becomes a checkbox after display; SpreadDisplay has already set each cell
            ' in it to False.
            Dim xb As New CheckBoxCellType()
            .Columns(0).CellType = xb
        End With

        ' crobject is used only through late binding in careRequest, which Option Strict Off
        ' permits; it is released after the loop.
        Dim crobject = DllReflection("pelnodexCareSupply.dll", "clsCareSupply")

        With sprMyungdan.Sheets(0)
            For i As Integer = 0 To .RowCount - 1
                System.Windows.Forms.Application.DoEvents()


                ' Reads back the structure SpreadDisplay stored; Gongsang is not reliably in it,
                ' so it is derived again below from the 공상1 cell.
                oRec = CType(.Rows(i).Tag, chungRecord)


                ' Code H is looked up in nmsgdis under index "1" and C, E or F under index "3",
                ' both as of the claim start day; any other cell text is used as is, and a result
                ' of "0" (no record) becomes blank.
                Select Case UCase(.Cells(i, .Columns("공상1").Index).Value)
                    Case "H"
                        oRec.Gongsang = nMsgDisSeek("1", oRec.Jumin, Replace(oRec.Startymd, "-", ""), oRec.Suname)
                    Case "C", "E", "F"
                        oRec.Gongsang = nMsgDisSeek("3", oRec.Jumin, Replace(oRec.Startymd, "-", ""), oRec.Suname)
                    Case Else
                        oRec.Gongsang = Trim(.Cells(i, .Columns("공상1").Index).Value)
                End Select
                If Trim(oRec.Gongsang) = "0" Then
                    oRec.Gongsang = ""
                End If

                If careSeek Then

                    careChange = False

                    ' Only types 04 and 05 are sent for checking; for any other type both
                    ' comparison records stay empty, so the comparisons below run against blank
                    ' values.
                    Select Case Trim(oRec.Yuhyung)
                        Case "04", "05"

                            ' The second check day is today unless the claim ended earlier. For
                            ' example, a claim ending on the 10th, checked on the 15th, is checked
                            ' on the 10th. The comparison is on yyyyMMdd strings with dashes
                            ' removed.
                            strToday = Format(Now.Date, "yyyyMMdd")
                            If Trim(Replace(strToday, "-", "")) > Trim(Replace(oRec.Endymd, "-", "")) Then
                                strToday = Trim(oRec.Endymd)
                            End If

                            ' A failed or refused request skips all display for the row and jumps
                            ' to NextI, which marks the row as changed.
                            If careRequest(crobject, oRec.Saup, oRec.Jumin, oRec.Suname, Replace(oRec.Startymd, "-", ""), oRec.Jinchal, oRec.motherJumin, oRec.motherName) = True Then
                                oRec.scrR = careRead(oRec.Saup, oRec.Chart, oRec.Jinchal, Replace(oRec.Startymd, "-", ""), oRec.Jumin, oRec.Suname)
                            Else
                                careChange = True
                                GoTo NextI
                            End If


                            If careRequest(crobject, oRec.Saup, oRec.Jumin, oRec.Suname, Replace(strToday, "-", ""), oRec.Jinchal, oRec.motherJumin, oRec.motherName) = True Then
                                oRec.ecrR = careRead(oRec.Saup, oRec.Chart, oRec.Jinchal, Replace(strToday, "-", ""), oRec.Jumin, oRec.Suname)
                            Else
                                careChange = True
                                GoTo NextI
                            End If

                    End Select


                    ' Each result is shown in its own column set (2 for start day, 3 for second
                    ' day). Type, class, business code and special-case code are compared with the
                    ' stored values, and any difference is highlighted and sets careChange.
                    .Cells(i, .Columns("취득일자2").Index).Text = Dtrim(oRec.scrR.Chymd)
                    .Cells(i, .Columns("유형2").Index).Text = Trim(oRec.scrR.Yuhyung)
                    If Trim(oRec.Yuhyung) <> Trim(oRec.scrR.Yuhyung) Then
                        changingSpread(i, .Columns("유형2").Index)
                        careChange = True
                    End If
                    ' Class is shown as its code name, but the comparison uses the raw codes.
                    .Cells(i, .Columns("종별2").Index).Text = CodeMyungSeek("종별", oRec.scrR.Jongbl, False, "", False)
                    If Trim(oRec.Jongbl) <> Trim(oRec.scrR.Jongbl) Then
                        changingSpread(i, .Columns("종별2").Index)
                        careChange = True
                    End If
                    .Cells(i, .Columns("사업기호2").Index).Text = Trim(oRec.scrR.Saupkiho)
                    If Trim(oRec.Saupkiho) <> Trim(oRec.scrR.Saupkiho) Then
                        changingSpread(i, .Columns("사업기호2").Index)
                        careChange = True
                    End If
                    .Cells(i, .Columns("공상2").Index).Text = Trim(oRec.scrR.Gongsang) & " " & CodeMyungSeek("공상", oRec.scrR.Gongsang, False, "", False)
                    If Trim(oRec.Gongsang) <> Trim(oRec.scrR.Gongsang) Then
                        changingSpread(i, .Columns("공상2").Index)
                        careChange = True
                    End If
                    .Cells(i, .Columns("자격시작일2").Index).Text = Dtrim(oRec.scrR.Symd)
                    .Cells(i, .Columns("자격종료일2").Index).Text = Dtrim(oRec.scrR.Eymd)

                    .Cells(i, .Columns("취득일자3").Index).Text = Dtrim(oRec.ecrR.Chymd)
                    .Cells(i, .Columns("유형3").Index).Text = Trim(oRec.ecrR.Yuhyung)
                    If Trim(oRec.Yuhyung) <> Trim(oRec.ecrR.Yuhyung) Then
                        changingSpread(i, .Columns("유형3").Index)
                        careChange = True
                    End If
                    .Cells(i, .Columns("종별3").Index).Text = CodeMyungSeek("종별", oRec.ecrR.Jongbl, False, "", False)
                    If Trim(oRec.Jongbl) <> Trim(oRec.ecrR.Jongbl) Then
                        changingSpread(i, .Columns("종별3").Index)
                        careChange = True
                    End If
                    .Cells(i, .Columns("사업기호3").Index).Text = Trim(oRec.ecrR.Saupkiho)
                    If Trim(oRec.Saupkiho) <> Trim(oRec.ecrR.Saupkiho) Then
                        changingSpread(i, .Columns("사업기호3").Index)
                        careChange = True
                    End If
                    .Cells(i, .Columns("공상3").Index).Text = Trim(oRec.ecrR.Gongsang) & " " & CodeMyungSeek("공상", oRec.ecrR.Gongsang, False, "", False)
                    If Trim(oRec.Gongsang) <> Trim(oRec.ecrR.Gongsang) Then
                        changingSpread(i, .Columns("공상3").Index)
                        careChange = True
                    End If
                    .Cells(i, .Columns("자격시작일3").Index).Text = Dtrim(oRec.ecrR.Symd)
                    .Cells(i, .Columns("자격종료일3").Index).Text = Dtrim(oRec.ecrR.Eymd)

' Column 변경 gets "1" for any difference or any failed request, so those rows can be told apart
' from unchanged ones.
NextI:
                    If careChange Then
                        .Cells(i, .Columns("변경").Index).Text = "1"
                    End If
                End If
            Next
        End With
        crobject = Nothing

        cBar.Visible = False

    End Sub
    ''' <summary>
    ''' Returns False without sending anything unless the resident number is 13 numeric characters.
    ''' When babyCheck returns "1", the mother's name and a 13-digit numeric mother's resident
    ''' number are also required.
    ''' </summary>
    Private Function careRequest(ByVal clsCareObject As Object, ByVal Saup As String, ByVal Jumin As String, ByVal Suname As String, _
                                 ByVal Ymd As String, ByVal Jinchal As String, ByVal motherJumin As String, ByVal motherName As String) As Boolean
        Dim Yoyangno As String = Trim(WKSREC(Saup).Yoyangno)
        Dim bVer As String
        If Trim(Jumin) = "" Or Len(Jumin) <> 13 Or IsNumeric(Jumin) = False Then
            careRequest = False
            Exit Function
        End If

        bVer = babyCheck(Jumin)
        If Trim(bVer) = "1" Then
            If Trim(motherName) = "" Or Trim(motherJumin) = "" Or Len(motherJumin) <> 13 Or IsNumeric(motherJumin) = False Then
                careRequest = False
                Exit Function
            End If
        End If

        ' The late-bound SendMessage1 call gets the connection, both setup records, the check day
        ' and the patient and mother data, and its result is the return value.
        Return clsCareObject.SendMessage1(myCon, WSREC, WKSREC, Ymd, Saup, Jinchal, Yoyangno, Jumin, Suname, bVer, motherJumin, motherName)
    End Function


    ''' <summary>
    ''' Reads the reply for one check day. If no nmessage2 row matches, the result is an all-default
    ''' record, whose strings Trim treats as blank.
    ''' </summary>
    Private Function careRead(ByVal Saup As String, ByVal Chart As String, ByVal Jinchal As String, ByVal Ymd As String, ByVal Jumin As String, ByVal Suname As String) As careRecord
        Dim crR As New careRecord

        CareRecordInitialize(crR)
        If Message2Read(Saup, Chart, Jinchal, Ymd, Jumin, Suname, crR) = False Then
            Return Nothing
        End If

        ' Index "1" is tried first and kept only if it yields H. Otherwise index "3" overwrites
        ' the code and also the Symd and Eymd passed by reference, which become blank if that
        ' lookup finds nothing.
        crR.Gongsang = nMsgDisSeek("1", Jumin, Ymd, Suname, crR.Symd, crR.Eymd)
        If Trim(crR.Gongsang) <> "H" Then
            crR.Gongsang = nMsgDisSeek("3", Jumin, Ymd, Suname, crR.Symd, crR.Eymd)
        End If
        If Trim(crR.Gongsang) = "0" Then
            crR.Gongsang = ""
        End If

        Return crR
    End Function
    Private Sub CareRecordInitialize(ByRef crR As careRecord)
        crR.Yuhyung = ""
        crR.Jongbl = ""
        crR.Saupkiho = ""
        crR.Gongsang = ""
        crR.Chymd = ""
        crR.Symd = ""
        crR.Eymd = ""
    End Sub
    ''' <summary>
    ''' Finds the stored reply by day, encrypted resident number, business and name, adding the room
    ''' when the business's kSetup10 is M. It copies type, class, change day and business code from
    ''' the first row found, and returns False on no match.
    ''' </summary>
    Private Function Message2Read(ByVal Saup As String, ByVal Chart As String, ByVal Jinchal As String, ByVal Ymd As String, ByVal Jumin As String, ByVal Suname As String, ByRef crR As careRecord) As Boolean
        Dim dT As DataTable
        Dim sQry As String
        sQry = " SELECT * FROM nmessage2 "
        sQry = sQry & vbCrLf & " WHERE msg2_ymd = '" & SqlStr(Ymd) & "' "
        sQry = sQry & vbCrLf & " AND msg2_jumin = " & Encryptsql(Jumin) & " "
        sQry = sQry & vbCrLf & " AND msg2_saup = '" & SqlStr(Saup) & "' "
        sQry = sQry & vbCrLf & " AND msg2_suname = '" & SqlStr(Suname) & "' "
        If UCase(WKSREC(Saup).kSetup10) = "M" Then
            sQry = sQry & vbCrLf & " AND msg2_jinchal = '" & SqlStr(Jinchal) & "' "
        End If
        dT = My_SELECT(myCon, sQry, "")
        If dT.Rows.Count = 0 Then
            dT.Dispose()
            dT = Nothing
            Message2Read = False
            Exit Function
        End If

        Dim DR1() As DataRow = dT.Select()

        crR.Yuhyung = Trim(DR1(0).Item("msg2_yuhyung") & "")
        crR.Jongbl = Trim(DR1(0).Item("msg2_jongbl") & "")
        crR.Chymd = Trim(DR1(0).Item("msg2_chymd") & "")
        crR.Saupkiho = Trim(DR1(0).Item("msg2_saupkiho") & "")

        dT.Dispose()
        dT = Nothing

        Message2Read = True
    End Function

    ''' <summary>
    ''' Marks a changed cell with bold red text, a light blue background and a red one-pixel border
    ''' on all four sides; the style stays until the grid is cleared.
    ''' </summary>
    Private Sub changingSpread(ByVal Row As Integer, ByVal Col As Integer)
        With sprMyungdan.Sheets(0)
            .Cells(Row, Col).Font = New System.Drawing.Font("돋움", 10, FontStyle.Bold)
            .Cells(Row, Col).ForeColor = System.Drawing.Color.Red
            .Cells(Row, Col).BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
            .Cells(Row, Col).Border = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Red, 1, System.Drawing.Drawing2D.DashStyle.Solid), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Red, 1, System.Drawing.Drawing2D.DashStyle.Solid), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Red, 1, System.Drawing.Drawing2D.DashStyle.Solid), New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Red, 1, System.Drawing.Drawing2D.DashStyle.Solid))
        End With
    End Sub
    ''' <summary>
    ''' Sizes the sheet to the DataTable and writes each row into columns found by their tag names.
    ''' It keeps a chungRecord copy in the row Tag for the eligibility loop.
    ''' </summary>
    Private Sub SpreadDisplay(ByVal dT As DataTable)
        Dim nRow As Integer
        Dim oRec As New chungRecord

        With sprMyungdan.Sheets(0)
            .RowCount = dT.Rows.Count
            For Each dR As DataRow In dT.Rows
                oRec.Chart = Trim(dR.Item("it_chart") & "")
                oRec.Yuhyung = Trim(dR.Item("ch_yuhyung") & "")
                oRec.Suname = Trim(dR.Item("wj_csuname") & "")
                oRec.Jumin = Trim(dR.Item("itjumin") & "")
                oRec.FIbymd = Trim(dR.Item("fymd") & "")
                oRec.Ibymd = Trim(dR.Item("ibymd") & "")
                oRec.Startymd = Trim(dR.Item("symd") & "")
                oRec.Endymd = Trim(dR.Item("eymd") & "")
                oRec.Gubun = Trim(dR.Item("ch_gubun") & "")
                oRec.Jabo = Trim(dR.Item("ch_jabo") & "")
                oRec.Jinchal = Trim(dR.Item("it_jinchal") & "")
                oRec.Jongbl = Trim(dR.Item("ch_etc2") & "")
                oRec.Saupkiho = Trim(dR.Item("bh_saupkiho") & "")
                oRec.saupkihoName = Trim(dR.Item("jh_saupmyung") & "")
                oRec.motherJumin = Trim(dR.Item("wj_etc3") & "")
                oRec.motherName = Trim(dR.Item("wj_etc6") & "")

                .Cells(nRow, .Columns("C").Index).Value = False
                .Cells(nRow, .Columns("차트번호").Index).Value = oRec.Chart
                .Cells(nRow, .Columns("유형").Index).Value = Trim(dR.Item("yuhyungmyung") & "")
                .Cells(nRow, .Columns("유형코드").Index).Value = oRec.Yuhyung
                .Cells(nRow, .Columns("수진자명").Index).Value = oRec.Suname
                .Cells(nRow, .Columns("주민번호").Index).Value = oRec.Jumin
                .Cells(nRow, .Columns("최초입원일").Index).Value = oRec.FIbymd
                .Cells(nRow, .Columns("입원일자").Index).Value = oRec.Ibymd
                .Cells(nRow, .Columns("청구시작일").Index).Value = oRec.Startymd
                .Cells(nRow, .Columns("청구종료일").Index).Value = oRec.Endymd
                .Cells(nRow, .Columns("입원상태").Index).Value = oRec.Gubun
                .Cells(nRow, .Columns("입원구분").Index).Value = oRec.Jabo
                .Cells(nRow, .Columns("진료실").Index).Value = oRec.Jinchal
                .Cells(nRow, .Columns("종별1").Index).Value = oRec.Jongbl
                .Cells(nRow, .Columns("사업기호1").Index).Value = oRec.Saupkiho
                .Cells(nRow, .Columns("사업명칭1").Index).Value = oRec.saupkihoName
                .Cells(nRow, .Columns("산모주민번호").Index).Value = oRec.motherJumin
                .Cells(nRow, .Columns("산모이름").Index).Value = oRec.motherName
                ' chungRecord is a structure, so the Tag receives a boxed copy as of this line;
                ' values assigned to oRec afterwards, such as Gongsang below, do not reach this
                ' row's Tag.
                .Rows(nRow).Tag = oRec

                .Cells(nRow, .Columns("공상1").Index).Value = Trim(dR.Item("it_gongsang") & "")

                Select Case UCase(.Cells(nRow, .Columns("공상1").Index).Value)
                    Case "H"
                        oRec.Gongsang = nMsgDisSeek("1", oRec.Jumin, Replace(oRec.Startymd, "-", ""), oRec.Suname)
                    Case "C", "E", "F"
                        oRec.Gongsang = nMsgDisSeek("3", oRec.Jumin, Replace(oRec.Startymd, "-", ""), oRec.Suname)
                    Case Else
                        oRec.Gongsang = Trim(.Cells(nRow, .Columns("공상1").Index).Value)
                End Select
                If Trim(oRec.Gongsang) = "0" Then
                    oRec.Gongsang = ""
                End If

                nRow += 1
            Next
        End With
    End Sub
    ''' <summary>
    ''' Returns the special-case code of the newest nmsgdis span under index nInx that covers Ymd,
    ''' and passes that span's start and end out through Symd and Eymd. With no match it returns "0"
    ''' and blanks both.
    ''' </summary>
    Public Function nMsgDisSeek(ByVal nInx As String, ByVal Jumin As String, ByVal Ymd As String, Optional ByVal Suname As String = "", Optional ByRef Symd As String = "", Optional ByRef Eymd As String = "") As String
        Dim dT As DataTable
        Dim babyVer As String

        babyVer = babyCheck(Jumin)

        Dim sQry As String = " SELECT ndis_gongsang, ndis_symd, ndis_eymd FROM nmsgdis "
        sQry = sQry & vbCrLf & " WHERE ndis_index = '" & SqlStr(nInx) & "' "
        sQry = sQry & vbCrLf & " AND ndis_jumin = " & Encryptsql(Jumin) & " "
        If Trim(babyVer) = "1" Then '>> 산정특례등록자는 동일주민번호로 등록되므로 성명으로 구분해야 한다.
            sQry = sQry & vbCrLf & " AND ndis_suname = '" & SqlStr(Suname) & "' "
        End If
        ' The start is inclusive and the end exclusive, so a span ending on Ymd itself does not
        ' match; sorting by start descending makes the latest span win.
        sQry = sQry & vbCrLf & " AND ndis_symd <= '" & SqlStr(Ymd) & "' "
        sQry = sQry & vbCrLf & " AND ndis_eymd > '" & SqlStr(Ymd) & "' "
        sQry = sQry & vbCrLf & " ORDER BY ndis_symd DESC "
        dT = My_SELECT(myCon, sQry, "")
        If dT.Rows.Count = 0 Then
            dT.Dispose()
            dT = Nothing
            nMsgDisSeek = "0"
            Symd = ""
            Eymd = ""
            Exit Function
        End If

        Dim DR1() As DataRow = dT.Select()
        nMsgDisSeek = Trim(DR1(0).Item("ndis_gongsang") & "")
        Symd = Trim(DR1(0).Item("ndis_symd") & "")
        Eymd = Trim(DR1(0).Item("ndis_eymd") & "")

        dT.Dispose()
        dT = Nothing
    End Function

    ''' <summary>
    ''' Same load as the search button, plus the eligibility check.
    ''' </summary>
    Private Sub btnJaguk_Click(sender As Object, e As System.EventArgs) Handles btnJaguk.Click
        MyungDanLoad(True)
    End Sub

    Private Sub btnMyungDanPrint_Click(sender As Object, e As System.EventArgs) Handles btnMyungDanPrint.Click
        Dim strDate As String = Format(Date.Today, "yyyy-MM-dd")
        Dim yDate As String
        Dim pTitle As String
        Dim date1 As Date = dtpYmd.Value
        ' The query date in the printed header is the picker value in the culture's default
        ' date-time text.
        yDate = date1.ToString()

        pTitle = " 입원 환자 자격 확인 "
        Dim tempSpread As New FarPoint.Win.Spread.FpSpread

        Dim mySheetView As New SheetView
        mySheetView = sprMyungdan.ActiveSheet
        ' The print uses a separate FpSpread holding the active sheet so print settings are
        ' applied there.
        tempSpread.Sheets.Add(mySheetView)

        With tempSpread.Sheets(0).PrintInfo
            .ShowColor = True
            .ShowBorder = True
            .ShowShadows = True

            .Margin.Top = 50 '여백 조정

            .PrintType = FarPoint.Win.Spread.PrintType.All

            '한페이지에 인쇄
            Dim rules As SmartPrintRulesCollection = New SmartPrintRulesCollection
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(ResetOption.All))
            ' Columns are best-fitted, then the output may shrink from full size down to 30
            ' percent in steps of 0.01 to fit.
            rules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = rules

            ' This code forces spreadsheet to print to one page
            .SmartPrintPagesWide = 1
            ' One page wide and a very large page limit in height means only the width is forced
            ' to fit.
            .SmartPrintPagesTall = 1000  'Arbitrary large number
            .UseSmartPrint = True

            .Centering = FarPoint.Win.Spread.Centering.Horizontal   '양식 중앙에 배치
            ' FarPoint header codes set centering, font name, size, bold and line breaks; the
            ' title line is followed by the print date and query date.
            .Header = "/c/fn""돋움""/fz""16""/fb1" & pTitle & "/n /n" & "/fn""돋움""/fz""10""출력일자 :" & strDate & Space(20) & "/fn""돋움""/fz""10""조회일자 :" & yDate & "/n /n"
        End With

        tempSpread.SafePrint(tempSpread, 0)
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As System.EventArgs) Handles btnExcel.Click
        ' The file name combines a fixed title with the picker value as text.
        SaveExcel("입원환자 자격조회_" & dtpYmd.Value.ToString, sprMyungdan, True)
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub


End Class
