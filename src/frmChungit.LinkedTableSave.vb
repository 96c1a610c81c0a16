' Saves and reloads the admission record kept on this form: it marks or rebuilds the jsd row,
' copies a room code into the tj, vs, md, nu and ns rows for a chart and admission date, and fills
' controls with a doctor name, facility names and fixed lists. Every statement is built as text,
' with each value passed through SqlText and run on the shared myCon connection through My_SELECT
' or My_EXECUTE. A failed statement is written to ErrLog2; a failed SELECT ends the method, while
' a failed write lets it carry on. The Left and Right helpers at the end make the method bodies
' use the string functions.
Imports pelnodexModCommon.modCommon

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gubun chooses the work: "1" only marks an existing jsd row, "2" works from the last filled
    ''' row of sprChung, and any other value does nothing.
    ''' </summary>
    Private Sub JsdSave(Gubun As String, itSaup As String)
        Dim bsStr As String = ""
        Dim tbl As DataTable = Nothing
        Dim Query As String = ""

        Dim itJumin As String
        Dim itSunapgu As String
        Dim itJichulNo As String
        Dim itJinchal As String
        Dim itYuhyung As String
        Dim itNai As String, itSex As String
        Dim itSuname As String
        Dim MyNo As Integer
        Dim itKwamok As String
        Dim itChart As String = txtChart.Text
        ' The admission date as an eight-character year, month, day string; the jsd_ymd, sn and
        ' JinchalQuery comparisons match on it as plain text.
        Dim itYmd As String = Format(dtpIbYmd.Value, "yyyyMMdd")

        itJumin = Replace(mskJumin.Text, "-", "")
        itSuname = txtName.Text
        ' JinchalQuery writes the code, three spaces and the name into JinCombo, so the first two
        ' characters are the code only when the code has two characters.
        itJinchal = Left(JinCombo.Text, 2)
        If Gubun = "1" Then
            Try
                ' Only updates; if no jsd row matches this kind, chart and admission date, nothing
                ' is written and no row is added.
                bsStr = " UPDATE jsd SET "
                bsStr = bsStr & " jsd_chk = '1' "
                bsStr = bsStr & " WHERE jsd_gubun = '" & SqlText(Gubun) & "' "
                bsStr = bsStr & " AND jsd_chart = '" & SqlText(itChart) & "' "
                bsStr = bsStr & " AND jsd_ymd = '" & SqlText(itYmd) & "' "
                My_EXECUTE(myCon, bsStr, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(bsStr, True)
            End Try
        ElseIf Gubun = "2" Then
            Dim mySh As FarPoint.Win.Spread.SheetView
            mySh = sprChung.ActiveSheet
            ' Every value below comes from this one row: column 2 is the date saved as jsd_ymd,
            ' columns 0 and 8 give the type and payment prefixes, and column 3 must start with
            ' "2".
            MyNo = mySh.GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
            itJichulNo = mySh.GetText(MyNo, 2)
            itKwamok = JinchalCheck3(itJinchal, itJichulNo, itSaup, "", "0")
            itYuhyung = Left(mySh.GetText(MyNo, 0), 2)
            itSunapgu = Left(mySh.GetText(MyNo, 8), 1)
            If Left(mySh.GetText(MyNo, 3), 1) = "2" And itJichulNo <> "" Then
                Try
                    ' The table name is "sn" followed by the first four characters of the column 2
                    ' date, so the lookup reads the table named by those characters.
                    Query = " SELECT sn_sunapgu FROM sn" & Left(itJichulNo, 4)
                    Query = Query & vbCrLf & " WHERE sn_chart = '" & SqlText(itChart) & "' "
                    Query = Query & vbCrLf & " AND sn_sunapgu = '2' "
                    ' Text comparison of equal-length yyyyMMdd strings orders like dates, so this
                    ' finds kind-2 payment periods that start on or after admission and end on or
                    ' before the row's date.
                    Query = Query & vbCrLf & " AND sn_fymd >= '" & SqlText(itYmd) & "' "
                    Query = Query & vbCrLf & " AND sn_lymd <= '" & SqlText(itJichulNo) & "' "
                    tbl = My_SELECT(myCon, Query, WSREC.DBDir)
                Catch ex As Exception
                    ErrLog2(Query, True)
                    Exit Sub
                End Try

                ' A matching payment period only marks the existing jsd row; with none, the row
                ' for that date is deleted and written again with jsd_chk '0'.
                If tbl.Rows.Count > 0 Then
                    Try
                        bsStr = " UPDATE jsd SET "
                        bsStr = bsStr & " jsd_chk = '1' "
                        bsStr = bsStr & " WHERE jsd_gubun = '2'  "
                        bsStr = bsStr & " AND jsd_chart = '" & SqlText(itChart) & "'  "
                        bsStr = bsStr & " AND jsd_ymd = '" & SqlText(itJichulNo) & "'  "
                        My_EXECUTE(myCon, bsStr, WSREC.DBDir)
                    Catch ex As Exception
                        ErrLog2(bsStr, True)
                    End Try
                Else
                    Try
                        ' Clears every kind-2 row for this saup, date and chart, so the REPLACE
                        ' below leaves one new row for that combination; REPLACE itself also
                        ' overwrites any row with the same unique key.
                        bsStr = " DELETE FROM jsd "
                        bsStr = bsStr & " WHERE jsd_saup = '" & SqlText(itSaup) & "' "
                        bsStr = bsStr & " AND jsd_ymd = '" & SqlText(itJichulNo) & "' "
                        bsStr = bsStr & " AND jsd_gubun = '2' "
                        bsStr = bsStr & " AND jsd_chart = '" & SqlText(itChart) & "' "
                        My_EXECUTE(myCon, bsStr, WSREC.DBDir)
                    Catch ex As Exception
                        ErrLog2(bsStr, True)
                    End Try

                    itSex = sexSeek(itJumin)
                    ' Val reads the leading digits of the first three characters, so "045" becomes
                    ' 45 and is stored as the text "45".
                    itNai = Val(Left(NaiGaesan(itJichulNo, itJumin), 3))
                    ' Time of saving as six digits, e.g. 14:05:09 becomes "140509".
                    Dim itTime As String = Format(Date.Now, "HHmmss")
                    Try
                        bsStr = " REPLACE INTO jsd "
                        bsStr = bsStr & " ( jsd_saup, jsd_ymd, jsd_gubun, jsd_chk, jsd_time, jsd_chart, jsd_yuhyung, jsd_jongbl, jsd_jinchal, jsd_suname, jsd_jumin, jsd_sex, jsd_nai, jsd_etc1, "
                        bsStr = bsStr & " jsd_etc2, jsd_etc3, jsd_kwamok ) "
                        bsStr = bsStr & " VALUES ( "
                        ' jsd_jongbl gets the payment prefix from column 8; jsd_jumin and the
                        ' three etc columns are written as empty strings.
                        bsStr = bsStr & " '" & SqlText(itSaup) & "', '" & SqlText(itJichulNo) & "', '2', '0', '" & SqlText(itTime) & "', '" & SqlText(itChart) & "', '" & SqlText(itYuhyung) & "', '" & SqlText(itSunapgu) & "', '" & SqlText(itJinchal) & "', "
                        bsStr = bsStr & " '" & SqlText(itSuname) & "', '', '" & SqlText(itSex) & "', '" & SqlText(itNai) & "', '', '', '', '" & SqlText(itKwamok) & "'  ) "
                        My_EXECUTE(myCon, bsStr, WSREC.DBDir)
                    Catch ex As Exception
                        ErrLog2(bsStr, True)
                    End Try
                End If

                ' Only this branch creates tbl; in the Gubun "1" path it stays Nothing and is
                ' never disposed.
                tbl.Dispose()
                tbl = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Overwrites tj_byungsil with the full code only when a tj row exists for the chart and
    ''' admission date; no row is ever inserted, and a failed lookup skips the update.
    ''' </summary>
    Private Sub TjSave(Chart As String, Ibymd As String, bsCode As String)
        Dim tbl As DataTable = Nothing
        Dim bsStr As String = ""
        Dim Query As String = ""

        Try
            bsStr = " SELECT tj_chart FROM tj "
            bsStr = bsStr & " WHERE tj_chart = '" & SqlText(Chart) & "' "
            bsStr = bsStr & " AND tj_ibymd = '" & SqlText(Ibymd) & "' "
            tbl = My_SELECT(myCon, bsStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(bsStr, True)
            Exit Sub
        End Try

        If tbl.Rows.Count > 0 Then
            Try
                Query = " UPDATE tj SET "
                Query = Query & " tj_byungsil = '" & SqlText(bsCode) & "' "
                Query = Query & " WHERE tj_chart = '" & SqlText(Chart) & "' "
                Query = Query & " AND tj_ibymd = '" & SqlText(Ibymd) & "' "
                My_EXECUTE(myCon, Query, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(Query, True)
            End Try
        End If
        tbl.Dispose()
        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Same lookup-then-update steps as TjSave, writing the untrimmed code to vs_hosil.
    ''' </summary>
    Private Sub VsSave(Chart As String, Ibymd As String, bsCode As String)
        Dim tbl As DataTable = Nothing
        Dim bsStr As String = ""
        Dim Query As String = ""

        Try
            bsStr = " SELECT vs_chart FROM vs "
            bsStr = bsStr & " WHERE vs_chart = '" & SqlText(Chart) & "' "
            bsStr = bsStr & " AND vs_ibymd = '" & SqlText(Ibymd) & "' "
            tbl = My_SELECT(myCon, bsStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(bsStr, True)
            Exit Sub
        End Try

        If tbl.Rows.Count > 0 Then
            Try
                Query = " UPDATE vs SET "
                Query = Query & " vs_hosil = '" & SqlText(bsCode) & "' "
                Query = Query & " WHERE vs_chart = '" & SqlText(Chart) & "' "
                Query = Query & " AND vs_ibymd = '" & SqlText(Ibymd) & "' "
                My_EXECUTE(myCon, Query, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(Query, True)
            End Try
        End If
        tbl.Dispose()
        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Same steps, but md_byungsil keeps only seven characters: a code "1234567890" is saved as
    ''' "1234567".
    ''' </summary>
    Private Sub mdSave(Chart As String, Ibymd As String, bsCode As String)
        Dim tbl As DataTable = Nothing
        Dim bsStr As String = ""
        Dim Query As String = ""

        Try
            bsStr = " SELECT md_chart FROM md  "
            bsStr = bsStr & " WHERE md_chart = '" & SqlText(Chart) & "'  "
            bsStr = bsStr & " AND md_ibymd = '" & SqlText(Ibymd) & "' "
            tbl = My_SELECT(myCon, bsStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(bsStr, True)
            Exit Sub
        End Try

        If tbl.Rows.Count > 0 Then
            Try
                Query = " UPDATE md SET "
                Query = Query & " md_byungsil = '" & SqlText(Left(bsCode, 7)) & "' "
                Query = Query & " WHERE md_chart = '" & SqlText(Chart) & "' "
                Query = Query & " AND md_ibymd = '" & SqlText(Ibymd) & "' "
                My_EXECUTE(myCon, Query, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(Query, True)
            End Try
        End If
        tbl.Dispose()
        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Same steps, keeping six characters for nu_hosil: "1234567890" becomes "123456".
    ''' </summary>
    Private Sub nuSave(Chart As String, Ibymd As String, bsCode As String)
        Dim tbl As DataTable = Nothing
        Dim bsStr As String = ""
        Dim Query As String = ""

        Try
            bsStr = " SELECT nu_chart FROM nu "
            bsStr = bsStr & " WHERE nu_chart = '" & SqlText(Chart) & "' "
            bsStr = bsStr & " AND nu_ibymd = '" & SqlText(Ibymd) & "' "
            tbl = My_SELECT(myCon, bsStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(bsStr, True)
            Exit Sub
        End Try

        If tbl.Rows.Count > 0 Then
            Try
                Query = " UPDATE nu SET "
                Query = Query & " nu_hosil  = '" & SqlText(Left(bsCode, 6)) & "' "
                Query = Query & " WHERE nu_chart = '" & SqlText(Chart) & "' "
                Query = Query & " AND nu_ibymd = '" & SqlText(Ibymd) & "' "
                My_EXECUTE(myCon, Query, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(Query, True)
            End Try
        End If

        tbl.Dispose()
        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Same steps and six-character trim as nuSave, writing ns_hosil.
    ''' </summary>
    Private Sub nsSave(Chart As String, Ibymd As String, bsCode As String)
        Dim tbl As DataTable = Nothing
        Dim bsStr As String = ""
        Dim Query As String = ""

        Try
            bsStr = " SELECT ns_chart FROM ns  "
            bsStr = bsStr & " WHERE ns_chart = '" & SqlText(Chart) & "'  "
            bsStr = bsStr & " AND ns_ibymd = '" & SqlText(Ibymd) & "' "
            tbl = My_SELECT(myCon, bsStr, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(bsStr, True)
            Exit Sub
        End Try

        If tbl.Rows.Count > 0 Then
            Try
                Query = " UPDATE ns SET "
                Query = Query & " ns_hosil = '" & SqlText(Left(bsCode, 6)) & "' "
                Query = Query & " WHERE ns_chart = '" & SqlText(Chart) & "' "
                Query = Query & " AND ns_ibymd = '" & SqlText(Ibymd) & "' "
                My_EXECUTE(myCon, Query, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(Query, True)
            End Try
        End If
        tbl.Dispose()
        tbl = Nothing
    End Sub

    ''' <summary>
    ''' The parameter is untyped, so any value that compares unequal to "" counts as a date.
    ''' </summary>
    Private Sub Ibymd(Ymd)
        If Ymd <> "" Then
            ' Val turns the eight digits into a number and the mask adds hyphens, e.g. 12345678
            ' becomes "1234-56-78", which is then converted into the picker's date; dtpFymd is
            ' left unchanged here.
            dtpIbYmd.Value = Format(Val(Ymd), "0000-00-00")
        Else
            dtpFymd.Value = Format(Date.Now, "yyyy-MM-dd")
            dtpIbYmd.Value = Format(Date.Now, "yyyy-MM-dd")
        End If
    End Sub

    ''' <summary>
    ''' Fills JinCombo with the doctor code and name; when neither lookup finds a row, the combo
    ''' text is left as it was.
    ''' </summary>
    Private Sub JinchalQuery()
        Dim tbl As DataTable = Nothing
        Dim Query As String = ""
        Dim tbl2 As DataTable = Nothing

        Try
            Query = " SELECT doctor_myung FROM doctor "
            Query = Query & " WHERE doctor_code = '" & SqlText(ItInfo.Jinchal) & "' "
            ' With no admission date the doctor must start on or before today; otherwise the
            ' doctor must start on or before admission and have no stop date or stop on or after
            ' it.
            If Trim(ItInfo.Ibymd) = "" Then
                Query = Query & " AND doctor_ymd <= '" & Format(Date.Now, "yyyyMMdd") & "' "
            Else
                Query = Query & " AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlText(ItInfo.Ibymd) & "' ) "
                Query = Query & " OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlText(ItInfo.Ibymd) & "' AND doctor_jungji >= '" & SqlText(ItInfo.Ibymd) & "' ))"
            End If
            ' Newest doctor_ymd first, so Rows(0) is the latest entry valid on that date.
            Query = Query & " ORDER BY doctor_ymd DESC "
            tbl = My_SELECT(myCon, Query, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Query, True)
            Exit Sub
        End Try

        If tbl.Rows.Count > 0 Then
            JinCombo.Text = ItInfo.Jinchal & "   " & Trim(tbl.Rows(0).Item("doctor_myung") & "")
        Else
            Try
                ' Fallback checks only that the doctor started by today, ignores the stop date,
                ' and has no ORDER BY, so Rows(0) is whichever matching row the database returns
                ' first.
                Query = " SELECT doctor_myung FROM doctor "
                Query = Query & " WHERE doctor_code = '" & SqlText(ItInfo.Jinchal) & "' "
                Query = Query & " AND doctor_ymd <= '" & Format(Date.Now, "yyyyMMdd") & "' "
                tbl2 = My_SELECT(myCon, Query, WSREC.DBDir)
            Catch ex As Exception
                ErrLog2(Query, True)
                Exit Sub
            End Try
            If tbl2.Rows.Count > 0 Then
                JinCombo.Text = ItInfo.Jinchal & "   " & Trim(tbl2.Rows(0).Item("doctor_myung") & "")
            End If
            tbl2 = Nothing
        End If
        tbl.Dispose()
        tbl = Nothing
    End Sub

    ''' <summary>
    ''' Returns the trimmed dp_myung for a group '05' code, taking the first row on duplicates, and
    ''' "" when none is found or the query fails.
    ''' </summary>
    Private Function SisulName(dpCode As String) As String
        Dim tbl As DataTable = Nothing
        Dim Query As String = ""

        Try
            Query = " SELECT dp_myung FROM dp "
            Query = Query & " WHERE dp_gubun = '05' "
            Query = Query & " AND dp_code = '" & SqlText(dpCode) & "' "
            tbl = My_SELECT(myCon, Query, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Query, True)
            Return ""
        End Try

        If tbl.Rows.Count = 0 Then
            SisulName = ""
        Else
            SisulName = Trim(tbl.Rows(0).Item("dp_myung") & "")
        End If

        tbl.Dispose()
        tbl = Nothing
    End Function

    Private Sub ChojaeQuery(Chojae As String)
        ' Codes "1" to "8" show as the digit followed by its label; any other value leaves
        ' cmbChojae unchanged.
        Select Case Chojae
            Case "1"
                cmbChojae.Text = "1  초     진"
            Case "2"
                cmbChojae.Text = "2  재     진"
            Case "3"
                cmbChojae.Text = "3  심야초진"
            Case "4"
                cmbChojae.Text = "4  심야재진"
            Case "5"
                cmbChojae.Text = "5  가산초진"
            Case "6"
                cmbChojae.Text = "6  가산재진"
            Case "7"
                cmbChojae.Text = "7  무료진찰"
            Case "8"
                cmbChojae.Text = "8  예     방"
        End Select
    End Sub

    Private Sub cmdSik_Click(sender As Object, e As EventArgs) Handles cmdSik.Click
        Dim bsName As String = ""
        ' Loads clsSeek from pelnodexSeek.dll at run time and runs its YsSearch with the code
        ' "0290"; only a non-blank bsName is copied into txtSik, after which focus moves on to
        ' txtSik1.
        Call DllReflection("pelnodexSeek.dll", "clsSeek").YsSearch(WSREC, myCon, "항목코드", "0290", bsName)
        If Trim(bsName) <> "" Then
            txtSik.Text = bsName
            txtSik1.Focus()
        End If
    End Sub

    Private Sub GongSangAdd()
        Dim Options As System.Windows.Forms.ComboBox.ObjectCollection
        Options = cmbGongsang.Items
        ' Clearing first lets repeated calls rebuild the list without duplicates; each entry
        ' starts with a one-character code and a space.
        Options.Clear()
        Options.Add("0 무")
        Options.Add("1 공 상 진 료")
        Options.Add("4 보훈(수급권자)")
        Options.Add("7 보훈(무자격자)")
        Options.Add("8 6.25참전및 예비역장군")
        Options.Add("9 군인및 공무원")
        Options.Add("C 차상위1종(희귀질환)")
        Options.Add("E 차상위2종(만성질환,18세미만)")
        Options.Add("F 차상위2종장애인(만성질환,18세미만)")
        Options.Add("H 희귀난치성질환 지원대상자")
        Options.Add("G 긴급복지의료 지원대상자")
    End Sub

    Private Sub SisulAdd()
        Dim tbl As DataTable = Nothing
        Dim Query As String = ""

        Try
            Query = " SELECT dp_code, dp_myung FROM dp"
            Query = Query & " WHERE dp_gubun = '05' "
            ' Text comparison drops code '00' and any code that sorts below it; ORDER BY makes the
            ' list follow code order.
            Query = Query & " AND dp_code > '00' "
            Query = Query & " ORDER BY dp_code ASC "
            tbl = My_SELECT(myCon, Query, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Query, True)
            Exit Sub
        End Try

        ' With no rows, column 18 keeps whatever cell type it already had.
        If tbl.Rows.Count = 0 Then tbl.Dispose() : tbl = Nothing : Exit Sub

        Dim bsArray As String() = Nothing
        Dim bsCount As Integer
        ReDim Preserve bsArray(0)

        Dim mySh As FarPoint.Win.Spread.SheetView
        Dim myCell As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        mySh = sprChung.ActiveSheet

        For Each sRow As DataRow In tbl.Rows
            ' The array grows one slot per row, so three rows give indices 0 to 2, each holding
            ' "code name".
            ReDim Preserve bsArray(0 To bsCount)
            bsArray(bsCount) = Trim(sRow.Item("dp_code") & "") & " " & Trim(sRow.Item("dp_myung") & "")
            bsCount += 1
        Next
        tbl.Dispose()
        tbl = Nothing

        ' One combo cell type instance is shared by column 18 of every row now in the sheet; rows
        ' added later do not get it from here.
        myCell.Editable = True
        myCell.Items = bsArray
        For i As Integer = 0 To mySh.RowCount - 1
            mySh.Cells(i, 18).CellType = myCell
        Next
        mySh = Nothing
    End Sub

    ''' <summary>
    ''' teTime changes only when a tj row exists and its tj_tetime is not empty; otherwise the
    ''' caller's value stays as it was.
    ''' </summary>
    Private Sub TeTimeQuery(Chart As String, Ibymd As String, ByRef teTime As String)
        Dim tbl As DataTable = Nothing
        Dim Query As String = ""

        Try
            Query = "SELECT tj_tetime FROM tj "
            Query = Query & " WHERE tj_chart = '" & SqlText(Chart) & "' "
            Query = Query & " AND tj_ibymd = '" & SqlText(Ibymd) & "' "
            tbl = My_SELECT(myCon, Query, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(Query, True)
            Exit Sub
        End Try

        If tbl.Rows.Count > 0 Then
            If Not String.IsNullOrEmpty(tbl.Rows(0).Item("tj_tetime")) Then
                teTime = tbl.Rows(0).Item("tj_tetime") & ""
            End If
        End If

        tbl.Dispose()
        tbl = Nothing
    End Sub

    Private Function SqlText(value As String) As String
        ' Nothing becomes "" and EscapeString backslash-escapes quotes and other special
        ' characters, so "a'b" becomes "a\'b" inside the surrounding single quotes.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ' Inside the form, Left and Right would name the form's position properties; the pieces call
    ' them as the string functions.
    Private Shadows Function Left(ByVal str As String, ByVal length As Integer) As String
        ' Strings.Left returns the whole string when length is larger, so Left("ab", 7) is "ab";
        ' the trims in mdSave and nuSave do not fail on short codes.
        Return Strings.Left(str, length)
    End Function

    Private Shadows Function Right(ByVal str As String, ByVal length As Integer) As String
        Return Strings.Right(str, length)
    End Function
End Class
