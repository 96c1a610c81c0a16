' Reads patient and insurance rows from the wj and bh tables into the form-wide _billingRecord,
' sets which drop-down a row of the sprChung sheet offers, compares _billingRecord against an
' itRecord to detect edits, and looks for admission rows in per-chart history tables. InjukRead
' and injukSeek_It both run the same join and take the bh row with the latest bh_chymd on or
' before a date. InjukRead refreshes identity and contact fields, while injukSeek_It also fills
' admission defaults. Dates throughout are yyyyMMdd strings compared as text, which orders them
' the same way as the dates themselves.
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient
Imports pelnodexCalculateStructure
Imports pelnodexDrawPrint
Imports pelnodexRefInterface
Imports pelnodexModCommon
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports System.Data.SqlClient
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports FarPoint.Win.Chart
Imports FarPoint.Win.Spread.Model
Imports pelnodexControls
Imports pelnodexCalculateStructure.clsCalculateStructure

Partial Public Class AdmissionForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Chooses a combo cell type for one sheet row from the row's type, start date, business
    ''' number, 협진 code and 정액 code, using setup flags and the LtcDrgCheckBox state. A row that
    ''' passes none of the checks jumps to the exit label and keeps its current cell type.
    ''' </summary>
    Private Sub ingComboAdd(ByVal Row As Integer)
        Dim Yuhyung As String, SD As String, Jongbl As String
        Dim SaupNo As String, Suga As String, SengJung As String, gubun As String
        Dim itemType As New ComboBoxCellType
        Dim vCode As String = Microsoft.VisualBasic.Left(cmbIndex.Text, 1)
        With sprChung.ActiveSheet
            ' Only leading characters are kept: two for the type and business number, one for the
            ' 협진 and 정액 codes, so "05 xxx" becomes "05".
            Yuhyung = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("유형").Index).Value, 2)
            SD = Trim(.Cells(Row, .Columns("진료시작").Index).Value)
            Jongbl = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("협진").Index).Value, 1)

            SaupNo = Microsoft.VisualBasic.Left(Trim(.Cells(Row, .Columns("사업").Index).Value), 2)
            gubun = Microsoft.VisualBasic.Left(.Cells(Row, .Columns("정액").Index).Value, 1)
            If Trim(Yuhyung) <> "" Then
                If Trim(SD) <> "" Then
                    ' A business number that is not numeric, or below 1 such as "00", stops the
                    ' method before any cell type is set.
                    If IsNumeric(SaupNo) = False Then GoTo Exit_ingComboAdd
                    If Val(SaupNo) < 1 Then GoTo Exit_ingComboAdd

                    ' Code "3" hands the 'ing' column of the row to sanghaeComboSet and skips both
                    ' date-based branches.
                    Select Case Trim(Jongbl)
                        Case "3"
                            sanghaeComboSet(Row, .Columns("ing").Index, Yuhyung)
                        Case Else
                            ' Setup104 is compared in upper case, so "y" also enables this branch;
                            ' the start date must fall strictly after Setup106, compared as text,
                            ' and the 정액 code must be 0 or 3.
                            If UCase(modCommon.WSREC.Setup104) = "Y" And Trim(SD) > Trim(modCommon.WSREC.Setup106) And (Trim(gubun) = "0" Or Trim(gubun) = "3") Then
                                If LtcDrgCheckBox.Checked = True Then
                                    ' With the checkbox ticked, only types 04, 05, 07 and 08 go
                                    ' on; an unticked box always exits.
                                    If Trim(Yuhyung) <> "04" And Trim(Yuhyung) <> "05" And
                                    Trim(Yuhyung) <> "07" And Trim(Yuhyung) <> "08" Then GoTo Exit_ingComboAdd
                                    If Trim(Yuhyung) = "05" Or Trim(Yuhyung) = "07" Or
                                   Trim(Yuhyung) = "08" Then
                                        ' Example: type "05" with start "20071231" exits here,
                                        ' while type "04" with the same date goes on to get the
                                        ' list.
                                        If Trim(SD) < "20080101" Then GoTo Exit_ingComboAdd
                                    End If
                                Else
                                    GoTo Exit_ingComboAdd
                                End If
                                itemType.Editable = True
                                itemType.Items = {"0 계속", "1 종료"}
                                itemType.AutoSearch = FarPoint.Win.AutoSearch.None
                                ' Writes to column index 10 directly, not to a column looked up by
                                ' name. Editable allows text not in the list, and AutoSearch None
                                ' turns off keystroke matching.
                                sprChung.ActiveSheet.Cells(Row, 10).CellType = itemType

                            ElseIf UCase(modCommon.WSREC.Setup238) = "Y" And Trim(SD) > Trim(modCommon.WSREC.Setup239) And Trim(SD) >= "20150715" And (Trim(gubun) = "1" Or Trim(gubun) = "9") Then
                                If LtcDrgCheckBox.Checked = True Then
                                    If Trim(Yuhyung) <> "04" And Trim(Yuhyung) <> "05" Then GoTo Exit_ingComboAdd
                                Else
                                    GoTo Exit_ingComboAdd
                                End If
                                itemType.Editable = True
                                itemType.Items = {"0 포함(보조활동)", "1 미포함(보조활동)"}
                                itemType.AutoSearch = FarPoint.Win.AutoSearch.None
                                sprChung.ActiveSheet.Cells(Row, 10).CellType = itemType
                            End If
                    End Select
                End If
            End If
        End With
' Every early exit lands here without changing the sheet.
Exit_ingComboAdd:
    End Sub

    ''' <summary>
    ''' Reloads name, decrypted resident number, insured person, phones, address, sex and birthday
    ''' for a chart into _billingRecord. It returns False on a query error or when no bh row exists
    ''' on or before the cut-off date.
    ''' </summary>
    Private Function InjukRead(ByVal Chart As String, ByVal Yuhyung As String,
                               ByVal Ymd As String,
                                Optional ByVal Teymd As String = "") As Boolean
        Dim Dt As DataTable = Nothing
        Dim SQL As String = "", vTeymd As String = Format(Date.Now, "yyyyMMdd")
        ' With no Teymd given, today's date is the cut-off, so future-dated bh rows are ignored.
        If Trim(Teymd) <> "" Then vTeymd = Teymd
        Try
            ' Decryptsql adds a computed column that the code reads back as "wjjumin"; each value
            ' is escaped and Nothing becomes "".
            SQL = " SELECT *, " & modCommon.Decryptsql("wj_jumin", "wjjumin") & " FROM wj, bh "
            SQL = SQL & " WHERE wj_chart = bh_chart "
            SQL = SQL & " AND wj_chart = '" & MySqlHelper.EscapeString(If(Chart, "")) & "' "
            ' A blank type leaves the type filter off, so the latest row of any type is taken.
            If Trim(Yuhyung) <> "" Then SQL = SQL & " AND bh_yuhyung = '" & MySqlHelper.EscapeString(If(Yuhyung, "")) & "' "
            SQL = SQL & " AND bh_chymd <= '" & MySqlHelper.EscapeString(If(vTeymd, "")) & "' "
            ' Row 0 is the newest bh_chymd; on equal dates the lowest bh_yuhyung wins.
            SQL = SQL & " ORDER BY bh_chymd DESC, bh_yuhyung ASC "
            Dt = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ' Failures are logged with the SQL text and reported only as False, and _billingRecord
            ' is left untouched.
            ErrLog2(SQL, True)
            Return False
        End Try

        If Dt.Rows.Count = 0 Then
            Dt.Dispose()
            Dt = Nothing
            Return False
        Else
            With _billingRecord
                .Suname = Trim(Dt.Rows(0)("wj_suname") & "")
                ' The stored wj_enctype tells DecryptValue how to read the decrypted column.
                .Jumin = DecryptValue(Trim(Dt.Rows(0)("wjjumin") & ""), Trim(Dt.Rows(0)("wj_enctype") & ""))
                .Piboname = Trim(Dt.Rows(0)("bh_piboname") & "")
                .Tel = Trim(Dt.Rows(0)("wj_tel") & "")
                .hpTel = Trim(Dt.Rows(0)("wj_hptel") & "")
                .wjChamgo = Trim(Dt.Rows(0)("wj_chamgo") & "")
                .Post = Trim(Dt.Rows(0)("wj_post") & "")
                .Ptseq = Trim(Dt.Rows(0)("wj_ptseq") & "")
                .Juso = Trim(Dt.Rows(0)("wj_juso") & "")
                ' The address is rebuilt from postcode, bunji and ptseq only when wj_juso is blank
                ' and a postcode exists.
                If Trim(.Juso) = "" And Trim(.Post) <> "" Then
                    .Juso = jusoSeek(.Post, Trim(Dt.Rows(0)("wj_bunji") & ""), Val(.Ptseq))
                End If
                .Sex = sexSeek(.Jumin)
                .birthDay = Dt.Rows(0)("wj_birthday")
                ' Gongje is set to "9" only when bh_etc1 is "1"; any other value keeps what
                ' _billingRecord already held.
                If Trim(Dt.Rows(0)("bh_etc1") & "") IsNot Nothing Then
                    If Trim(Dt.Rows(0)("bh_etc1") & "") = "1" Then .Gongje = "9"
                End If
                Dt.Dispose()
                Dt = Nothing
            End With
        End If
        Return True
    End Function
    ''' <summary>
    ''' Starts a new admission in _billingRecord from the latest bh row on or before Ymd. It sets
    ''' the admission and first dates to Ymd, the time to now, load codes and defaults, then derives
    ''' department, first-or-repeat visit, the gongsang value and sex.
    ''' </summary>
    Private Function injukSeek_It(ByVal Chart As String,
                                  ByVal Ymd As String) As Boolean
        Dim Dt As DataTable = Nothing
        Dim SQL As String = "", Mansung As String
        Try
            SQL = " SELECT *, " & modCommon.Decryptsql("wj_jumin", "wjjumin") & " FROM wj, bh "
            SQL = SQL & " WHERE wj_chart = bh_chart "
            SQL = SQL & " AND wj_chart = '" & MySqlHelper.EscapeString(If(Chart, "")) & "' "
            SQL = SQL & " AND bh_chymd <= '" & MySqlHelper.EscapeString(If(Ymd, "")) & "' "
            SQL = SQL & " ORDER BY bh_chymd DESC, bh_yuhyung ASC "
            Dt = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(SQL, True)
            Return False
        End Try

        If Dt.Rows.Count = 0 Then
            Dt.Dispose()
            Dt = Nothing
            Return False
        Else
            With _billingRecord
                ' Auto 0, doLoad "3", ibLoad "2", Gubun "0" and teDaegi "0" are fixed starting
                ' values for every record built here.
                .Auto = 0
                .Chart = Chart
                .Fymd = Ymd
                .Ibymd = Ymd
                .IbTime = Format(Date.Now, "HHmm")
                .Suname = Trim(Dt.Rows(0)("wj_suname") & "")
                .Jumin = DecryptValue(Trim(Dt.Rows(0)("wjjumin") & ""), Trim(Dt.Rows(0)("wj_enctype") & ""))

                .Jinchal = Trim(Dt.Rows(0)("wj_jinchal") & "")
                .Yuhyung = Trim(Dt.Rows(0)("bh_yuhyung") & "")
                .doLoad = "3"
                .ibLoad = "2"
                .Jongbl = Trim(Dt.Rows(0)("bh_jongbl") & "")
                Mansung = Trim(Dt.Rows(0)("wj_mansung") & "")
                ' Uses whatever .Saup already holds, since this method never sets it; chojaeSeek
                ' below gets the same value.
                .Kwamok = JinchalKwamokSeek(.Jinchal, .Ibymd, .Saup, "", "")
                .Chojae = chojaeSeek(.Saup, .Chart, .Yuhyung, .Ibymd, Mansung, False)
                ' When HanbangYn is on and the first lookup gives "1", the lookup is repeated with
                ' its last flag True and that second result replaces it.
                If modCommon.WSREC.HanbangYn = True AndAlso Trim(.Chojae) = "1" Then
                    .Chojae = chojaeSeek(.Saup, .Chart, .Yuhyung, .Ibymd, Mansung, True)
                End If
                ' Only types 04 and 05 get a gongsang lookup; other types keep the prior value.
                Select Case Trim(.Yuhyung)
                    Case "04", "05"
                        .Gongsang = gongsangSeek(.Chart, .Jumin, .Suname, .Ibymd)
                End Select

                .Gubun = "0"
                .teDaegi = "0"
                .Sex = sexSeek(.Jumin)
                ' Birthday comes from the resident number here, whereas InjukRead reads the
                ' wj_birthday column.
                .birthDay = birthDaySeek(.Jumin)
                Dt.Dispose()
                Dt = Nothing
                Return True
            End With
        End If
    End Function

    ''' <summary>
    ''' Returns True if any listed field of _billingRecord differs from titR after trimming both
    ''' sides, and False when all match. titR is passed ByRef but is only read.
    ''' </summary>
    Private Function itChangingCheck(ByRef titR As itRecord) As Boolean
        Dim RtnVal As Boolean = False
        With _billingRecord
            ' Trimming means "0930" and " 0930 " count as equal; sangKumak alone is compared as
            ' is, without Trim.
            If Trim(.IbTime) <> Trim(titR.IbTime) Or
               Trim(.Fymd) <> Trim(titR.Fymd) Or
               Trim(.Chojae) <> Trim(titR.Chojae) Or
               Trim(.Chamoney) <> Trim(titR.Chamoney) Or
               Trim(.Sikdae) <> Trim(titR.Sikdae) Or
               Trim(.doLoad) <> Trim(titR.doLoad) Or
               Trim(.ibLoad) <> Trim(titR.ibLoad) Or
               Trim(.Chamgo) <> Trim(titR.Chamgo) Or
               Trim(.Gongsang) <> Trim(titR.Gongsang) Or
               Trim(.Gongje) <> Trim(titR.Gongje) Or
               Trim(.drgCode) <> Trim(titR.drgCode) Or
               Trim(.Etc1) <> Trim(titR.Etc1) Or
               Trim(.Etc2) <> Trim(titR.Etc2) Or
               Trim(.Etc3) <> Trim(titR.Etc3) Or
               Trim(.Etc4) <> Trim(titR.Etc4) Or
               Trim(.Etc5) <> Trim(titR.Etc5) Or
               Trim(.Ing) <> Trim(titR.Ing) Or
               Trim(.Np) <> Trim(titR.Np) Or
               Trim(.Group) <> Trim(titR.Group) Or
               Trim(.sangGubun) <> Trim(titR.sangGubun) Or
               .sangKumak <> titR.sangKumak Or
               Trim(.Etc6) <> Trim(titR.Etc6) Or
               Trim(.Etc7) <> Trim(titR.Etc7) Or
               Trim(.Etc8) <> Trim(titR.Etc8) Or
               Trim(.Etc9) <> Trim(titR.Etc9) Or
               Trim(.Etc10) <> Trim(titR.Etc10) Or
               Trim(.Etc11) <> Trim(titR.Etc11) Or
               Trim(.Etc12) <> Trim(titR.Etc12) Or
               Trim(.Etc13) <> Trim(titR.Etc13) Or
               Trim(.Etc14) <> Trim(titR.Etc14) Or
               Trim(.Etc15) <> Trim(titR.Etc15) Or
               Trim(.highRisk) <> Trim(titR.highRisk) Or
               Trim(.ilsu) <> Trim(titR.ilsu) Or
               Trim(.Introducer) <> Trim(titR.Introducer) Then RtnVal = True
        End With
        itChangingCheck = RtnVal

    End Function
    ''' <summary>
    ''' Reports whether ddTable holds any row for the chart with the given dd_weibgu code and dd_ymd
    ''' from Symd to Eymd inclusive. There is no Try block, so a query error reaches the caller.
    ''' </summary>
    Private Function historyDataExist(ByVal ddTable As String,
                             ByVal Weibgu As String, ByVal Chart As String,
                             ByVal Symd As String,
                             ByVal Eymd As String) As Boolean
        ' The table name is put into the SQL as given, so the caller must pass a name that exists;
        ' ibwonDataExist checks this first.
        Dim SQL As String = " SELECT * FROM " & ddTable & " "
        SQL = SQL & " WHERE dd_weibgu = '" & MySqlHelper.EscapeString(If(Weibgu, "")) & "' "
        SQL = SQL & " AND dd_chart = '" & MySqlHelper.EscapeString(If(Chart, "")) & "' "
        SQL = SQL & " AND dd_ymd >= '" & MySqlHelper.EscapeString(If(Symd, "")) & "' "
        SQL = SQL & " AND dd_ymd <= '" & MySqlHelper.EscapeString(If(Eymd, "")) & "' "
        ' LIMIT 100 keeps the fetch small, since only whether a row exists is used.
        SQL = SQL & " LIMIT 100 "
        Dim Dt As DataTable = modCommon.My_SELECT(modCommon.myCon, SQL, modCommon.WSREC.DBDir)
        If Dt.Rows.Count < 1 Then
            historyDataExist = False
        Else
            historyDataExist = True
        End If
        Dt.Dispose()
    End Function

    ''' <summary>
    ''' Checks for an admission record (dd_weibgu "1") for the chart between Ibymd and Teymd. A
    ''' history table that does not exist counts as having no data.
    ''' </summary>
    Private Function ibwonDataExist(ByVal Chart As String,
                                    ByVal Ibymd As String,
                                    ByVal Teymd As String) As Boolean
        Dim tableName As String = modCommon.HistoryTableNameSeek(Chart, False)
        If modCommon.TableExist(modCommon.myCon, "", modCommon.WSREC.DBDir, tableName, False) = True Then
            If historyDataExist(tableName, "1", Chart, Ibymd, Teymd) = True Then
                Return True
            End If
        End If
        ' With HanbangYn on, the second table from HistoryTableNameSeek(Chart, True) is checked
        ' too; it is only reached when the first table gave no match.
        If modCommon.WSREC.HanbangYn = True Then
            tableName = modCommon.HistoryTableNameSeek(Chart, True)
            If modCommon.TableExist(modCommon.myCon, "", modCommon.WSREC.DBDir, tableName, False) = True Then
                If historyDataExist(tableName, "1", Chart, Ibymd, Teymd) = True Then
                    Return True
                End If
            End If
        End If
        return False
    End Function

End Class
