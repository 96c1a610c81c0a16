' Fills the claim-period grid sprChung and the admission-history grid sprIb for the chart being
' viewed. Each routine builds an SQL string with SqlEscape, runs it through My_SELECT on myCon,
' writes the DataTable rows into fixed sheet columns, then disposes the table. chDisplay fills one
' grid row per ich record and then computes stay day counts from the last filled row. newDisplay
' seeds row 0 from CurrentInpatient. The two combo builders fill cell dropdowns for a single row.
' IbwonHistoryLoad calls consultOnlySeek once per admission before it queries that admission's
' discharge rows. A query failure is logged through ErrLog2 and ends the routine.
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns "" for Nothing so that a concatenated literal stays well formed; otherwise
    ''' MySqlHelper.EscapeString escapes quotes and backslashes. The result is only meaningful
    ''' inside a single-quoted SQL literal.
    ''' </summary>
    Private Shared Function SqlEscape(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Loads every ich period of CurrentInpatient's admission into sprChung, one row per record
    ''' starting at row 0, then fills txtIlsu and txtJungIlsu.
    ''' </summary>
    Private Sub chDisplay()
        Dim myCount As Long
        Dim myRow As Integer
        Dim myJungIlsu As Long
        Dim ichR As pelnodexCalculateStructure.clsCalculateStructure.ichRecord
        Dim bTongChk As Boolean
        Dim bAdd20180301 As Boolean
        Dim bAdd20180701 As Boolean
        Dim strToYmd As String
        Dim myLastRow As Integer
        Dim myIcsmRs As DataTable = Nothing
        Dim mySql As String = ""
        ' Today as yyyyMMdd, used as the fallback end date and as both upper bounds passed to
        ' IbwonIlsuSeek.
        strToYmd = Format(DateTime.Now, "yyyyMMdd")
        Try
            mySql = " SELECT * FROM ich "
            mySql = mySql & " WHERE ch_chart = '" & SqlEscape(CurrentInpatient.Chart) & "' "
            mySql = mySql & " AND ch_ibymd = '" & SqlEscape(CurrentInpatient.Ibymd) & "' "
            ' This sort fixes the grid row order, so the last filled row is the period with the
            ' latest start date.
            mySql = mySql & " ORDER BY ch_startymd ASC, ch_jabo ASC, ch_saup ASC "
            myIcsmRs = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(mySql, True)
            Exit Sub
        End Try
        ' With no periods the grid and the day-count boxes are left as they were.
        If myIcsmRs.Rows.Count = 0 Then
            myIcsmRs.Dispose()
            myIcsmRs = Nothing
            Exit Sub
        End If
        ' ics is late bound, so ichReadFromRs is resolved only at run time against the class
        ' loaded from the DLL.
        Dim ics As Object = DllReflection("pelnodexCalculate.dll", "clsCalculate")
        myRow = -1
        With sprChung.ActiveSheet
            For Each dr As DataRow In myIcsmRs.Rows
                Dim myDouble As Double = CDbl(dr("ch_auto"))
                ichR = ics.ichReadFromRs(dr)
                bTongChk = False
                ' Dates are yyyyMMdd strings of fixed width, so string comparison orders them
                ' chronologically; the start must fall strictly after the Setup106 cutoff.
                If UCase(WSREC.Setup104) = "Y" And Trim(ichR.Startymd) > Trim(WSREC.Setup106) Then
                    bTongChk = True
                End If
                bAdd20180301 = False
                If UCase(WSREC.Setup238) = "Y" And Trim(ichR.Startymd) > Trim(WSREC.Setup239) Then
                    bAdd20180301 = True
                End If
                bAdd20180701 = False
                ' Set only when the patient's Np is "4", the type is "04" and the period starts on
                ' or after the literal date.
                If Trim(CurrentInpatient.Np) = "4" And Trim(ichR.Yuhyung) = "04" And Trim(ichR.Startymd) >= "20120701" Then
                    bAdd20180701 = True
                End If
                myRow = myRow + 1
                .Cells(myRow, 0).Value = ichR.Yuhyung & " " & CodeMyungSeek("유형", ichR.Yuhyung)
                .Cells(myRow, 1).Value = Trim(ichR.Startymd)
                .Cells(myRow, 2).Value = Trim(ichR.Endymd)
                Select Case Trim(ichR.Gubun)
                    Case "1"
                        .Cells(myRow, 3).Value = "1.분리"
                    Case "2"
                        .Cells(myRow, 3).Value = "2.퇴원"
                        ' TeTime holds hhmm, so a value of "1430" is shown as "14:30".
                        .Cells(myRow, 4).Value = Mid(ichR.TeTime, 1, 2) & ":" & _
                            Mid(ichR.TeTime, 3, 2)
                    Case Else
                        .Cells(myRow, 3).Value = "0.계속"
                End Select

                .Cells(myRow, 5).Value = ichR.Jabo & " " & jaboNameSeek(ichR.Jabo)
                Call spreadBackColorSet(myRow, 5, ichR.Jabo)
                .Cells(myRow, 6).Value = ichR.Kwamok & " " & KwamokNameSeek(myCon, ichR.Kwamok)
                .Cells(myRow, 7).Value = ichR.Saup
                If Trim(ichR.Yuhyung) = "05" Then
                    .Cells(myRow, 8).Value = Trim(ichR.Etc2) & " " & CodeMyungSeek("종별", ichR.Etc2)
                Else
                    .Cells(myRow, 8).Value = ""
                End If
                ' The flags are tested in priority order, and the first flag that is true decides
                ' column 9. Only when no flag is set is the cell cleared; when a flag is set but
                ' Etc4 matches no case, the cell is left untouched.
                If bAdd20180701 = True Then
                    Select Case Trim(ichR.Etc4)
                        Case "1"
                            .Cells(myRow, 9).Value = "1 DRG"
                    End Select
                ElseIf bTongChk = True Then
                    Select Case Trim(ichR.Etc4)
                        Case "1"
                            .Cells(myRow, 9).Value = "1 정액기간"
                        Case "2"
                            .Cells(myRow, 9).Value = "2 욕창군기간"
                        Case "3"
                            .Cells(myRow, 9).Value = "3 특정기간"
                        Case "9"
                            ' Code 9 is labelled only when Setup238 is on and the start date
                            ' reaches the literal date; otherwise the cell keeps its prior value.
                            If UCase(WSREC.Setup238) = "Y" And Trim(ichR.Startymd) >= "20160901" Then
                                .Cells(myRow, 9).Value = "9 완화의료"
                            End If
                    End Select
                ElseIf bAdd20180301 = True Then
                    Select Case Trim(ichR.Etc4)
                        Case "1"
                            .Cells(myRow, 9).Value = "1 암질환"
                        Case "2"
                            .Cells(myRow, 9).Value = "2 암외외질환"
                    End Select
                Else
                    .Cells(myRow, 9).Value = ""
                End If

                ' For Jabo "3", Etc5 goes into the column keyed "ing", and only when it compares
                ' at or above "1" as a string. Other Jabo values may write column 10 instead.
                Select Case Trim(ichR.Jabo)
                    Case "3"
                        If Trim(ichR.Etc5) >= "1" Then
                            .Cells(myRow, .Columns("ing").Index).Value = ichR.Etc5
                        End If
                    Case Else
                        ' Column 10 is filled only for Etc4 "3" or "9" under bTongChk, or else
                        ' under bAdd20180301; the wording differs by Etc4.
                        If bTongChk = True And (Trim(ichR.Etc4) = "3" Or Trim(ichR.Etc4) = "9") Then
                            Select Case Trim(ichR.Etc5)
                                Case "1"
                                    If Trim(ichR.Etc4) = "9" Then
                                        .Cells(myRow, 10).Value = "1 미포함(보조활동)"
                                    Else
                                        .Cells(myRow, 10).Value = "1 종료"
                                    End If
                            End Select
                        ElseIf bAdd20180301 = True Then
                            Select Case Trim(ichR.Etc5)
                                Case "1"
                                    .Cells(myRow, 10).Value = "1 미포함(보조활동)"
                            End Select
                        End If
                End Select
                .Cells(myRow, 11).Value = ichR.Etc7
                If Trim(ichR.Etc8) = "1" Then
                    .Cells(myRow, 12).Value = True
                End If
                .Cells(myRow, 13).Value = ichR.ToyakIlsu
                If Trim(ichR.simChk) = "1" Then
                    .Cells(myRow, 14).Value = True
                Else
                    .Cells(myRow, 14).Value = False
                End If
                ' Column 15 defaults to 0 and is replaced only when Etc1 parses as a number; CLng
                ' rounds any fraction.
                .Cells(myRow, 15).Value = 0
                If IsNumeric(ichR.Etc1) = True Then
                    .Cells(myRow, 15).Value = CLng(ichR.Etc1)
                End If
                .Cells(myRow, 16).Value = ichR.bonKumak
                If Trim(ichR.Sang) = "1" Then
                    .Cells(myRow, 17).Value = True
                Else
                    .Cells(myRow, 17).Value = False
                End If
                .Cells(myRow, 18).Value = ichR.Etc3 & " " & SisulName(ichR.Etc3)
                .Cells(myRow, 19).Value = ichR.Etc11
                ' Columns 20 and 21 carry the record keys Auto and itAuto.
                .Cells(myRow, 20).Value = ichR.Auto
                .Cells(myRow, 21).Value = ichR.itAuto

            Next
        End With
        myIcsmRs.Dispose()
        myIcsmRs = Nothing

        Dim myLastDate As String
        With sprChung.ActiveSheet
            ' Finds the last row holding data; its end date in column 2 bounds the day count. A
            ' blank end date, as on a continuing period, falls back to today.
            myLastRow = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            myLastDate = Trim(.Cells(myLastRow, 2).Value)
            If Trim(myLastDate) = "" Then
                myLastDate = strToYmd
            End If
            ' The counts come back in myCount and myJungIlsu, which are shown straight after.
            Call IbwonIlsuSeek(CurrentInpatient.Chart, CurrentInpatient.Ibymd, CurrentInpatient.Ibymd, myLastDate, _
                strToYmd, strToYmd, myCount, 0, myJungIlsu, 0)
            txtIlsu.Text = CStr(myCount)
            txtJungIlsu.Text = CStr(myJungIlsu)
            ' Puts the cursor on the empty row below the last period, ready for a new entry, and
            ' scrolls so the view begins ten rows above that period.
            sprChung.ActiveSheet.SetActiveCell(myLastRow + 1, 0)
            sprChung.SetViewportTopRow(0, myLastRow - 10)
        End With
    End Sub

    ''' <summary>
    ''' Seeds row 0 from the admission itself, using the same column layout as chDisplay: type,
    ''' start date, kwamok, saup and jongbl.
    ''' </summary>
    Private Sub newDisplay()
        With sprChung.ActiveSheet
            .Cells(0, 0).Value = CurrentInpatient.Yuhyung & " " & CodeMyungSeek("유형", CurrentInpatient.Yuhyung)
            .Cells(0, 1).Value = CurrentInpatient.Ibymd
            .Cells(0, 6).Value = CurrentInpatient.Kwamok & " " & KwamokNameSeek(myCon, CurrentInpatient.Kwamok)
            .Cells(0, 7).Value = CurrentInpatient.Saup
            .Cells(0, 8).Value = CurrentInpatient.Jongbl & " " & CodeMyungSeek("종별", CurrentInpatient.Jongbl)
            ' For type "04" admissions on or after the literal date, column 12 is ticked only when
            ' patientRestrictSeek returns True.
            If Trim(CurrentInpatient.Yuhyung) = "04" And Trim(CurrentInpatient.Ibymd) >= "20140701" Then
                If patientRestrictSeek(CurrentInpatient.Ibymd, CurrentInpatient.Jumin, CurrentInpatient.Yuhyung, CurrentInpatient.Suname, False) = True Then
                    .Cells(0, 12).Value = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Turns column 0 of Row into an editable dropdown listing the distinct types found in bh for
    ''' the chart in txtChart. Each item is shown as "code name". If the chart is blank, the query
    ''' fails or no rows come back, the cell type stays as it was.
    ''' </summary>
    Public Sub chungYuhyungAdd(ByVal Row As Integer)
        Dim myIcmhRs As DataTable = Nothing
        Dim mySql As String = ""
        Dim myChart As String
        Dim i As Integer
        Dim myYuhyung As String
        Dim myItem() As String
        Dim myCell As FarPoint.Win.Spread.CellType.ComboBoxCellType
        myChart = Trim(txtChart.Text)
        If Trim(myChart) = "" Then Exit Sub
        Try
            mySql = " SELECT DISTINCT bh_yuhyung FROM bh "
            mySql = mySql & " WHERE bh_chart = '" & SqlEscape(myChart) & "' "
            mySql = mySql & " ORDER BY bh_chymd DESC "
            myIcmhRs = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(mySql, True)
            Exit Sub
        End Try
        If myIcmhRs.Rows.Count = 0 Then
            myIcmhRs.Dispose()
            myIcmhRs = Nothing
            Exit Sub
        End If
        ' The array grows by one slot per row, so it ends with exactly one item per distinct type.
        ReDim Preserve myItem(0)
        i = 0
        With sprChung.ActiveSheet
            For Each dr As DataRow In myIcmhRs.Rows
                myYuhyung = Trim(dr("bh_yuhyung") & "")
                ReDim Preserve myItem(i)
                myItem(i) = myYuhyung & " " & CodeMyungSeek("유형", myYuhyung)
                i = i + 1
            Next
        End With
        myIcmhRs.Dispose()
        myIcmhRs = Nothing
        myCell = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        ' Editable lets the user type a value that is not in the list.
        myCell.Editable = True
        myCell.ListWidth = 100
        myCell.Editable = True
        myCell.Items = myItem
        sprChung.ActiveSheet.Cells(Row, 0).CellType = myCell
    End Sub

    ''' <summary>
    ''' Turns column 7 of Row into an editable dropdown of saup codes. The codes come from doctors
    ''' active on that row's start date in column 1, and nothing changes when the chart or the date
    ''' is blank.
    ''' </summary>
    Public Sub chungSaupAdd(ByVal Row As Integer)
        Dim myIcmdRs As DataTable = Nothing
        Dim mySql As String = ""
        Dim myChart As String
        Dim i As Integer
        Dim mySaup As String
        Dim myItem() As String
        Dim myFymd As String
        Dim myCell As FarPoint.Win.Spread.CellType.ComboBoxCellType
        myChart = Trim(txtChart.Text)
        myFymd = Trim(sprChung.ActiveSheet.Cells(Row, 1).Value)
        If Trim(myChart) = "" Or Trim(myFymd) = "" Then Exit Sub
        Try
            mySql = " SELECT DISTINCT doctor_saup FROM doctor "
            ' A doctor qualifies when doctor_ymd is on or before the date and either no stop date
            ' is set or the date is on or before doctor_jungji, both compared as yyyyMMdd strings.
            mySql = mySql & " WHERE (( doctor_jungji = '' AND doctor_ymd <= '" & SqlEscape(myFymd) & "' ) "
            mySql = mySql & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlEscape(myFymd) & "' AND doctor_jungji >= '" & SqlEscape(myFymd) & "' )) "
            mySql = mySql & " ORDER BY doctor_saup ASC "
            myIcmdRs = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(mySql, True)
            Exit Sub
        End Try
        If myIcmdRs.Rows.Count = 0 Then
            myIcmdRs.Dispose()
            myIcmdRs = Nothing
            Exit Sub
        End If
        ReDim Preserve myItem(0)
        i = 0
        With sprChung.ActiveSheet
            For Each dr As DataRow In myIcmdRs.Rows
                mySaup = Trim(dr("doctor_saup") & "")
                ReDim Preserve myItem(i)
                myItem(i) = mySaup
                i = i + 1
            Next
        End With
        myIcmdRs.Dispose()
        myIcmdRs = Nothing
        myCell = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        myCell.Editable = True
        myCell.ListWidth = 100
        myCell.Editable = True
        myCell.Items = myItem
        sprChung.ActiveSheet.Cells(Row, 7).CellType = myCell
    End Sub

    ''' <summary>
    ''' Writes one history row at Row, grows sprIb to Row + 1 rows, and then advances Row by
    ''' reference so that repeated calls append in sequence.
    ''' </summary>
    Private Sub hisSpreadInsert(ByRef Row As Integer, ByVal Fymd As String, ByVal Ibymd As String, ByVal Teymd As String, _
            ByVal Jinchal As String, ByVal bsCode As String, ByVal Chojae As String, ByVal oIbymd As String)
        With sprIb.ActiveSheet
            .RowCount = Row + 1
            .Cells(Row, 0).Value = Fymd
            .Cells(Row, 1).Value = Ibymd
            .Cells(Row, 2).Value = Teymd
            .Cells(Row, 3).Value = Trim(Jinchal)
            .Cells(Row, 4).Value = ""
            If bsCode <> "" Then
                ' Splits bsCode into characters 1–3, 4–7 and 9–10, dropping character 8, so
                ' "ABCDEFGHIJ" becomes "ABC/DEFG/IJ".
                .Cells(Row, 4).Value = Mid(bsCode, 1, 3) & "/" & Mid(bsCode, 4, 4) & _
                  "/" & Mid(bsCode, 9, 2)
            End If
            ' A Chojae value outside "1" to "8" leaves column 5 as it was.
            Select Case Chojae
                Case "1"
                    .Cells(Row, 5).Value = "초 진"
                Case "2"
                    .Cells(Row, 5).Value = "재 진"
                Case "3"
                    .Cells(Row, 5).Value = "심야초진"
                Case "4"
                    .Cells(Row, 5).Value = "심야재진"
                Case "5"
                    .Cells(Row, 5).Value = "가산초진"
                Case "6"
                    .Cells(Row, 5).Value = "가산재진"
                Case "7"
                    .Cells(Row, 5).Value = "무료진찰"
                Case "8"
                    .Cells(Row, 5).Value = "기 타"
            End Select
            ' Val turns a yyyyMMdd string into a number that the mask shows as yyyy-MM-dd; a blank
            ' or non-numeric value gives "0000-00-00".
            .Cells(Row, 6).Value = Format(Val(oIbymd), "0000-00-00")
        End With
        Row = Row + 1
    End Sub

    ''' <summary>
    ''' Walks each admission of the chart in it order and hands every discharge row (ch_gubun "2")
    ''' of that admission to reIbwonSeek, passing the counter i. Returns False when the it query
    ''' fails or finds no rows, and True otherwise.
    ''' </summary>
    Public Function IbwonHistoryLoad(ByVal Chart As String) As Boolean
        Dim myBdrgRs As DataTable = Nothing
        Dim mySql As String = ""
        Dim myTsRs As DataTable = Nothing
        Dim myTsSql As String = ""
        Dim myFymd As String
        Dim myIbymd As String
        Dim myJinchal As String
        Dim myChojae As String
        Dim myBscode As String
        Dim bConsultOnly As Boolean

        Try
            mySql = " SELECT it_fymd, it_ibymd, it_teymd, it_jinchal, it_bscode, it_chojae "
            mySql = mySql & " FROM it "
            mySql = mySql & " WHERE it_chart = '" & SqlEscape(Chart) & "' "
            mySql = mySql & " ORDER BY it_fymd ASC, it_ibymd ASC "
            myBdrgRs = My_SELECT(myCon, mySql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(mySql, True)
            Return False
        End Try
        If myBdrgRs.Rows.Count = 0 Then
            myBdrgRs.Dispose()
            myBdrgRs = Nothing
            Return False
        End If
        Dim i As Integer = 0
        With sprIb.Sheets(0)
            For Each dr As DataRow In myBdrgRs.Rows
                myFymd = Trim(dr("it_fymd") & "")
                myIbymd = Trim(dr("it_ibymd") & "")
                myJinchal = Trim(dr("it_jinchal") & "")
                myBscode = Trim(dr("it_bscode") & "")
                myChojae = Trim(dr("it_chojae") & "")
                ' Runs one extra query per admission. When the admission has any ch_jabo < '1'
                ' rows, the discharge rows are limited to those; when it has none, every discharge
                ' row is used.
                bConsultOnly = consultOnlySeek(Chart, myIbymd)
                Try
                    myTsSql = " SELECT * FROM ich "
                    myTsSql = myTsSql & " WHERE ch_chart = '" & SqlEscape(Chart) & "' "
                    myTsSql = myTsSql & " AND ch_ibymd = '" & SqlEscape(myIbymd) & "' "
                    myTsSql = myTsSql & " AND ch_gubun = '2' "
                    If bConsultOnly = False Then
                        myTsSql = myTsSql & " AND ch_jabo < '1' "
                    End If
                    myTsSql = myTsSql & " ORDER BY ch_startymd ASC "
                    myTsRs = My_SELECT(myCon, myTsSql, WSREC.DBDir)
                Catch ex As Exception
                    Call ErrLog2(myTsSql, True)
                End Try
                If myTsRs IsNot Nothing AndAlso myTsRs.Rows.Count > 0 Then
                    Dim myTeymd2 As String
                    Dim myFymd2 As String
                    For Each dr2 As DataRow In myTsRs.Rows
                        myFymd2 = Trim(dr2("ch_startymd") & "")
                        myTeymd2 = Trim(dr2("ch_endymd") & "")
                        Call reIbwonSeek(i, Chart, myFymd, myIbymd, myTeymd2, myBscode, myJinchal, myChojae, myFymd2)
                    Next
                End If
                ' Clearing the table here stops a failed query on the next admission from reusing
                ' this admission's rows.
                myTsRs = Nothing
            Next
        End With
        myBdrgRs.Dispose()
        myBdrgRs = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Returns True when the admission has no ich row whose ch_jabo compares below "1" as a string,
    ''' such as "0" or "". It returns False when such rows exist or when the query fails.
    ''' </summary>
    Private Function consultOnlySeek(ByVal Chart As String, ByVal Ibymd As String) As Boolean
        Dim myCDrs As DataTable = Nothing
        Dim myCDSql As String = ""
        Try
            myCDSql = " SELECT * FROM ich "
            myCDSql = myCDSql & " WHERE ch_chart = '" & SqlEscape(Chart) & "' "
            myCDSql = myCDSql & " AND ch_ibymd = '" & SqlEscape(Ibymd) & "' "
            myCDSql = myCDSql & " AND ch_jabo < '1' "
            myCDrs = My_SELECT(myCon, myCDSql, WSREC.DBDir)
        Catch ex As Exception
            Call ErrLog2(myCDSql, True)
            Return False
        End Try
        If myCDrs.Rows.Count = 0 Then
            consultOnlySeek = True
        Else
            consultOnlySeek = False
        End If
        myCDrs.Dispose()
        myCDrs = Nothing
    End Function
End Class
