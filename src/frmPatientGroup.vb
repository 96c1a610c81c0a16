' Lets a user assign patients who are admitted on the date in dtiYmd to a group and remove them
' again, using the it, patientgroup and groupbase tables through modCommon's query helpers. The
' left spread sprList0 has a "미등록" sheet listing admitted patients with no active patientgroup row
' for gbGubun, and a "그룹별" sheet showing active memberships under node header rows. The right
' spread sprList1 lists the members of the group picked in cmbGroup, whose text has the form "code
' |   name" and is split on "|" by every handler. Adding goes through oneInsert and
' patientDataAdd, removing goes through oneDelete, and after each change the affected lists are
' reloaded. gbGubun and pUsrR.ID feed the queries and saved rows, so they need values before
' firstSetting runs the first load.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Public Class frmPatientGroup
    ''' <summary>
    ''' gbGubun filters patientgroup by pg_psygubun and groupbase by gb_gubun, and is copied into
    ''' each record's psyGubun before saving or deleting.
    ''' </summary>
    Friend gbGubun, gbGubunName As String
    ''' <summary>
    ''' pUsrR.ID is written as pg_inuser when a membership is added and as pg_upuser when one is
    ''' cancelled.
    ''' </summary>
    Friend pUsrR As pelnodexVarSetup.clsVarSetup.userRecord
    ''' <summary>
    ''' Stays False until the Load event finishes, so setting dtiYmd.Value in the constructor does
    ''' not trigger a reload from the date-changed handler.
    ''' </summary>
    Private FormLoadChk As Boolean = False
    ''' <summary>
    ''' Holds one patientgroup row. A copy is stored in the Tag of column 0 of a list row so that
    ''' insert and delete can recover its keys. Because it is a structure, DirectCast from a Tag
    ''' yields a copy, and edits made to that copy do not change the stored Tag.
    ''' </summary>
    Private Structure patientGroupRecord
        Dim itAuto As Double '-- 일련번호
        Dim Chart As String '-- 차트번호
        Dim Ibymd As String '-- 입원일자
        Dim psyGubun As String '-- Psy구분
        ''' <summary>
        ''' Kept as a yyyyMMdd string and compared as text with &lt;= in the queries. oneDelete also
        ''' uses it as part of the key of the row to cancel.
        ''' </summary>
        Dim Ymd As String '-- 적용일자
        Dim Group As String '-- 그룹번호
        Dim groupName As String '-- 그룹명
        Dim Suname As String '-- 환자명
        Dim Sex As String '-- 성별
        Dim Age As Integer '-- 나이
        Dim bsCode As String '-- bsCode
        Dim Dc As String '-- Dc
        Dim inDate As String '-- 등록일자
        Dim upDate As String '-- 수정일자
        Dim dcDate As String '-- 취소일자
        Dim inUser As String '-- 등록자
        Dim upUser As String '-- 수정자
        Dim dcUser As String '-- 취소자
        Dim Etc1 As String '-- 기타1
        Dim Etc2 As String '-- 기타2
        Dim Etc3 As String '-- 기타3
        Dim Etc4 As String '-- 기타4
        Dim Etc5 As String '-- 기타5
    End Structure

    ''' <summary>
    ''' Prepares empty lists and wires extra handlers. The date is set here while FormLoadChk is
    ''' still False, so no query runs yet.
    ''' </summary>
    Public Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        dtiYmd.Value = Date.Now

        ' Both sheets of the left spread and the right sheet start with no rows. The load methods
        ' size them later.
        With sprList0
            .ActiveSheetIndex = 0
            .Sheets(0).RowCount = 0
            .Sheets(1).RowCount = 0
        End With

        sprList1.Sheets(0).RowCount = 0

        ' Node header rows that groupList creates with Node_Create have buttons, and clicks on
        ' them go to the shared handler in modComSpread.
        AddHandler sprList0.ButtonClicked, AddressOf modComSpread.SprNode_ButtonClicked
        ' btnAdd has no Handles clause, so it is attached here and runs the same routine as the
        ' 선택추가 button.
        AddHandler btnAdd.Click, AddressOf btnAdd_Click
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs)
        선택추가_Click(sender, e)
    End Sub

    Private Sub frmPatientGroup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' No list is loaded here. The first load comes from firstSetting, and setting the flag last
    ''' enables the date and sheet reload handlers.
    ''' </summary>
    Private Sub frmPatientGroup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modComSpread.SpreadSetCursor(Me)
        FormLoadChk = True
    End Sub

    ''' <summary>
    ''' Entry point for the initial load. It fills only the sheet that is active at the time.
    ''' </summary>
    Friend Sub firstSetting()
        listLoad()
    End Sub

    ''' <summary>
    ''' Null becomes an empty string before escaping with MySqlHelper.EscapeString. The callers
    ''' still add the surrounding quotes.
    ''' </summary>
    Private Function SqlEsc(value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

    ''' <summary>
    ''' Refreshes only the active left sheet, chosen by its name. Any other sheet name does nothing,
    ''' and the inactive sheet is reloaded when ActiveSheetChanged fires.
    ''' </summary>
    Private Sub listLoad()
        Select Case sprList0.ActiveSheet.SheetName
            Case "미등록"
                IbwonList()
            Case "그룹별"
                groupList()
        End Select
    End Sub

    ''' <summary>
    ''' Fills the "미등록" sheet. It fetches every patient admitted on or before the chosen date and
    ''' not yet discharged, then keeps only those for whom patientGroupExist finds no active
    ''' membership. That check is one extra query per patient. Kept rows are packed from row 0
    ''' upward by the counter u.
    ''' </summary>
    Private Sub IbwonList()
        Dim lstDs As DataTable = Nothing
        Dim strSql As String
        Dim u As Integer

        Dim Ymd As String = Format(dtiYmd.Value, "yyyyMMdd")
        sprList0.Sheets(0).RowCount = 0

        strSql = " SELECT it_auto, it_chart, it_suname, it_ibymd, it_bscode, it_enctype, it_birthday, it_sex FROM it "
        strSql = strSql & " WHERE it_ibymd <= '" & Ymd & "' "
        ' A blank it_teymd means the patient is still admitted. A filled one keeps the patient
        ' only if it is on or after Ymd, and the text comparison works because both sides are
        ' yyyyMMdd.
        strSql = strSql & " AND ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= '" & Ymd & "' )) "
        strSql = strSql & " ORDER BY it_suname ASC, it_auto ASC "
        lstDs = modCommon.My_SELECT(myCon, strSql, WSREC.DBDir)
        If lstDs.Rows.Count = 0 Then
            lstDs.Dispose()
            lstDs = Nothing
            Exit Sub
        End If

        With sprList0.Sheets(0)
            ' Reserves one row per fetched patient. The rows skipped by the existence check are
            ' trimmed at the end.
            .RowCount = lstDs.Rows.Count
            For Each lstRow As DataRow In lstDs.Rows
                Dim patR As New patientGroupRecord

                patR.itAuto = lstRow.Item("it_auto")
                patR.Chart = Trim(lstRow.Item("it_chart") & "")
                patR.Ibymd = Trim(lstRow.Item("it_ibymd") & "")
                patR.Suname = Trim(lstRow.Item("it_suname") & "")
                patR.bsCode = Trim(lstRow.Item("it_bscode") & "")

                Dim Birthday As String = Trim(lstRow.Item("it_birthday") & "")
                patR.Sex = Trim(lstRow.Item("it_sex") & "")
                ' Val reads only leading digits, so the first three characters of AgeCalculate's
                ' result give at most a three-digit number. A result that does not start with a
                ' digit gives 0.
                patR.Age = CInt(Val(Microsoft.VisualBasic.Left(modCommon.AgeCalculate(Ymd, (Birthday)), 3)))
                ' Placeholders only. oneInsert overwrites Group and groupName with the selected
                ' group before saving.
                patR.Group = "미등록"
                patR.groupName = "미등록"

                ' psyGubun must be set before the existence check, which filters on it, and it is
                ' saved later by patientDataAdd.
                patR.psyGubun = gbGubun

                ' Matches on psyGubun, itAuto, chart and admission date, with pg_ymd on or before
                ' Ymd and pg_dc not '1'.
                If patientGroupExist(patR.psyGubun, patR.itAuto, patR.Chart, patR.Ibymd, Ymd) = False Then
                    ' oneInsert reads this record back by row index when the row is checked or
                    ' double-clicked.
                    .Cells(u, 0).Tag = patR

                    .Cells(u, .Columns("환자성명").Index).Value = patR.Suname
                    .Cells(u, .Columns("성").Index).Value = patR.Sex
                    .Cells(u, .Columns("나이").Index).Value = patR.Age
                    .Cells(u, .Columns("차트번호").Index).Value = patR.Chart
                    .Cells(u, .Columns("병실").Index).Value = BscodeStr(patR.bsCode)
                    ' Val turns the eight-character date into a number, and the format inserts
                    ' dashes, for example 12345678 becomes "1234-56-78".
                    .Cells(u, .Columns("입원일자").Index).Value = Format(Val(patR.Ibymd), "0000-00-00")
                    .Cells(u, .Columns("itAuto").Index).Value = patR.itAuto
                    u = u + 1
                End If
            Next

            ' Shrinks the sheet to the rows actually written, which drops the slots reserved for
            ' patients who were skipped.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With

        lstDs.Dispose()
        lstDs = Nothing
    End Sub

    ''' <summary>
    ''' Fills the "그룹별" sheet with active memberships for gbGubun on the chosen date. The sort puts
    ''' each patient's latest pg_ymd first within a group, and the itAuto check skips that patient's
    ''' other rows that follow. Whenever the group code changes, a spanning header node is inserted
    ''' before the patient's row. Patient rows are attached to that header with SubNode_Add.
    ''' </summary>
    Private Sub groupList()
        Dim lstDs As DataTable = Nothing
        Dim strSql As String
        Dim u As Integer
        Dim sGroup As String = ""
        Dim itAuto As Double = 0

        sprList0.Sheets(1).RowCount = 0
        Dim Ymd As String = Format(dtiYmd.Value, "yyyyMMdd")

        strSql = " SELECT it_auto, it_chart, it_suname, it_ibymd, it_bscode, pg_itauto, pg_psygubun, pg_ymd, pg_group, pg_groupname, it_enctype, it_birthday, it_sex FROM it, patientgroup "
        strSql = strSql & " WHERE it_auto = pg_itauto "
        strSql = strSql & " AND it_ibymd <= '" & Ymd & "' "
        strSql = strSql & " AND ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= '" & Ymd & "' )) "
        strSql = strSql & " AND pg_psygubun = '" & SqlEsc(gbGubun) & "' "
        strSql = strSql & " AND pg_ymd <= '" & Ymd & "' "
        strSql = strSql & " AND pg_dc <> '1' "
        strSql = strSql & " ORDER BY pg_group ASC, it_suname ASC, it_auto ASC, pg_ymd DESC "
        lstDs = modCommon.My_SELECT(myCon, strSql, WSREC.DBDir)
        If lstDs.Rows.Count = 0 Then
            lstDs.Dispose()
            lstDs = Nothing
            Exit Sub
        End If

        With sprList0.Sheets(1)
            ' Starts with one row per result row. Each new group adds one header row, so 5 result
            ' rows across 2 groups end with RowCount 7.
            .RowCount = lstDs.Rows.Count
            For Each lstRow As DataRow In lstDs.Rows
                Dim patR As New patientGroupRecord

                patR.itAuto = lstRow.Item("it_auto")
                patR.Chart = Trim(lstRow.Item("it_chart") & "")
                patR.Ibymd = Trim(lstRow.Item("it_ibymd") & "")
                patR.Suname = Trim(lstRow.Item("it_suname") & "")
                patR.bsCode = Trim(lstRow.Item("it_bscode") & "")

                Dim Birthday As String = Trim(lstRow.Item("it_birthday") & "")
                patR.Sex = Trim(lstRow.Item("it_sex") & "")
                patR.Age = CInt(Val(Microsoft.VisualBasic.Left(modCommon.AgeCalculate(Ymd, (Birthday)), 3)))
                patR.Group = Trim(lstRow.Item("pg_group") & "")
                ' The displayed name comes from groupbase with section "20" and index 0, the same
                ' filter GroupLoad uses, not from pg_groupname. This costs one lookup per row.
                patR.groupName = groupBaseNameSeek("20", gbGubun, 0, patR.Group)

                ' itAuto starts at 0, so the first row always passes. Later rows pass only when
                ' the patient differs from the previous row.
                If itAuto <> patR.itAuto Then
                    itAuto = patR.itAuto

                    If sGroup <> patR.Group Then
                        ' Creates the header row keyed by the group code, with the minus and plus
                        ' images from the form's picture boxes. The span makes it cover every
                        ' column.
                        modComSpread.Node_Create(sprList0.Sheets(1), u, .Columns("Node").Index, patR.Group, patR.groupName, Me.picMinus.Image, Me.picPlus.Image, Nothing)
                        .AddSpanCell(u, 0, 1, .ColumnCount)
                        sGroup = patR.Group
                        u = u + 1

                        .RowCount += 1
                    End If

                    ' Links this patient row to the header whose key is patR.Group.
                    modComSpread.SubNode_Add(sprList0.Sheets(1), u, .Columns("Node").Index, patR.Group, "", False)

                    .Cells(u, .Columns("환자성명").Index).Value = patR.Suname
                    .Cells(u, .Columns("성").Index).Value = patR.Sex
                    .Cells(u, .Columns("나이").Index).Value = patR.Age
                    .Cells(u, .Columns("차트번호").Index).Value = patR.Chart
                    .Cells(u, .Columns("병실").Index).Value = BscodeStr(patR.bsCode)
                    .Cells(u, .Columns("입원일자").Index).Value = Format(Val(patR.Ibymd), "0000-00-00")
                    .Cells(u, .Columns("itAuto").Index).Value = patR.itAuto
                    .Cells(u, .Columns("그룹").Index).Value = patR.Group
                    u = u + 1
                End If
            Next
        End With

        lstDs.Dispose()
        lstDs = Nothing
    End Sub

    ''' <summary>
    ''' Only a nine-character code is formatted, split 3/4/2 with slashes, for example "ABCDEFGHI"
    ''' becomes "ABC/DEFG/HI". Any other length, including empty, gives "".
    ''' </summary>
    Private Function BscodeStr(bsCode As String) As String
        bsCode = Trim(bsCode)
        If bsCode <> "" AndAlso Len(bsCode) = 9 Then
            BscodeStr = Microsoft.VisualBasic.Left(bsCode, 3) & "/" & Mid(bsCode, 4, 4) & "/" & Mid(bsCode, 8, 2)
        Else
            BscodeStr = ""
        End If
    End Function

    ''' <summary>
    ''' Returns True when at least one matching, non-cancelled patientgroup row has pg_ymd on or
    ''' before Ymd. Only the row count is checked, so the ORDER BY has no effect on the result. The
    ''' gbGubun parameter shadows the form field.
    ''' </summary>
    Public Function patientGroupExist(gbGubun As String, itAuto As Double, Chart As String, Ibymd As String, Ymd As String) As Boolean
        Dim strSql As String
        Dim lstDs As DataTable = Nothing
        Dim Rtn As Boolean

        strSql = " SELECT 1 FROM patientgroup "
        strSql = strSql & " WHERE pg_psygubun = '" & SqlEsc(gbGubun) & "' "
        strSql = strSql & " AND pg_itauto = " & itAuto & " "
        strSql = strSql & " AND pg_chart = '" & SqlEsc(Chart) & "' "
        strSql = strSql & " AND pg_ibymd = '" & SqlEsc(Ibymd) & "' "
        strSql = strSql & " AND pg_ymd <= '" & SqlEsc(Ymd) & "' "
        strSql = strSql & " AND pg_dc <> '1' "
        strSql = strSql & " ORDER BY pg_ymd DESC "
        lstDs = modCommon.My_SELECT(myCon, strSql, WSREC.DBDir)
        If lstDs.Rows.Count = 0 Then
            Rtn = False

        Else
            Rtn = True

        End If

        lstDs.Dispose()
        lstDs = Nothing

        patientGroupExist = Rtn
    End Function

    ''' <summary>
    ''' The group code is the trimmed text before the first "|". Split of empty text still returns
    ''' one empty element, so strArr(0) exists and an empty code stops here.
    ''' </summary>
    Private Sub cmbGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGroup.SelectedIndexChanged
        Dim strArr() As String = Split(cmbGroup.Text, "|")
        Dim sGroup As String = Trim(strArr(0))

        If Trim(sGroup) = "" Then Exit Sub

        patientGroupList(sGroup)
    End Sub

    ''' <summary>
    ''' Fills sprList1 with members of sGroup active on the chosen date. Name, sex, age and room are
    ''' read from the pg_ columns saved at insert time, not from it. The sort plus the itAuto check
    ''' keep each patient's latest pg_ymd row, and oneDelete later uses that date as part of its
    ''' key.
    ''' </summary>
    Private Sub patientGroupList(sGroup As String)
        Dim lstDs As DataTable = Nothing
        Dim strSql As String
        Dim u As Integer
        Dim itAuto As Double

        Dim Ymd As String = Format(dtiYmd.Value, "yyyyMMdd")
        sprList1.Sheets(0).RowCount = 0

        strSql = " SELECT * FROM it, patientgroup "
        strSql = strSql & " WHERE it_auto = pg_itauto "
        strSql = strSql & " AND it_ibymd <= '" & Ymd & "' "
        strSql = strSql & " AND ( it_teymd = '' OR ( it_teymd <> '' AND it_teymd >= '" & Ymd & "' )) "
        strSql = strSql & " AND pg_psygubun = '" & SqlEsc(gbGubun) & "' "
        strSql = strSql & " AND pg_ymd <= '" & Ymd & "' "
        strSql = strSql & " AND pg_group = '" & SqlEsc(sGroup) & "' "
        strSql = strSql & " AND pg_dc <> '1' "
        strSql = strSql & " ORDER BY pg_group ASC, it_suname ASC, it_auto ASC, pg_ymd DESC "
        lstDs = modCommon.My_SELECT(myCon, strSql, WSREC.DBDir)
        If lstDs.Rows.Count = 0 Then
            lstDs.Dispose()
            lstDs = Nothing
            Exit Sub
        End If

        With sprList1.Sheets(0)
            .RowCount = lstDs.Rows.Count
            For Each lstRow As DataRow In lstDs.Rows
                Dim patR As patientGroupRecord

                patR.itAuto = lstRow.Item("pg_itauto")
                patR.Chart = Trim(lstRow.Item("pg_chart") & "")
                patR.Ibymd = Trim(lstRow.Item("pg_ibymd") & "")
                patR.psyGubun = Trim(lstRow.Item("pg_psygubun") & "")
                patR.Ymd = Trim(lstRow.Item("pg_ymd") & "")
                patR.Group = Trim(lstRow.Item("pg_group") & "")
                patR.groupName = Trim(lstRow.Item("pg_groupname") & "")
                patR.Suname = Trim(lstRow.Item("pg_suname") & "")
                patR.Sex = Trim(lstRow.Item("pg_sex") & "")
                ' pg_age must hold a number, since CInt is applied without the & "" guard used for
                ' the other columns.
                patR.Age = CInt(lstRow.Item("pg_age"))
                patR.bsCode = Trim(lstRow.Item("pg_bscode") & "")
                patR.Dc = Trim(lstRow.Item("pg_dc") & "")
                patR.inDate = Trim(lstRow.Item("pg_indate") & "")
                patR.upDate = Trim(lstRow.Item("pg_update") & "")
                patR.dcDate = Trim(lstRow.Item("pg_dcdate") & "")
                patR.inUser = Trim(lstRow.Item("pg_inuser") & "")
                patR.upUser = Trim(lstRow.Item("pg_upuser") & "")
                patR.dcUser = Trim(lstRow.Item("pg_dcuser") & "")
                patR.Etc1 = Trim(lstRow.Item("pg_etc1") & "")
                patR.Etc2 = Trim(lstRow.Item("pg_etc2") & "")
                patR.Etc3 = Trim(lstRow.Item("pg_etc3") & "")
                patR.Etc4 = Trim(lstRow.Item("pg_etc4") & "")
                patR.Etc5 = Trim(lstRow.Item("pg_etc5") & "")

                If itAuto <> patR.itAuto Then
                    itAuto = patR.itAuto
                    patientGroupSpreadAdd(patR, u)
                    u = u + 1
                End If
            Next
            ' Drops the reserved rows left empty by the itAuto check.
            .RowCount = .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data) + 1
        End With

        lstDs.Dispose()
        lstDs = Nothing
    End Sub

    ''' <summary>
    ''' Writes one list row and stores the full record in its Tag. oneDelete needs that Tag and
    ''' ignores rows that lack it.
    ''' </summary>
    Private Sub patientGroupSpreadAdd(patR As patientGroupRecord, Row As Integer)
        With sprList1.Sheets(0)
            .Cells(Row, 0).Tag = patR
            .Cells(Row, .Columns("환자성명").Index).Value = patR.Suname
            .Cells(Row, .Columns("성").Index).Value = patR.Sex
            .Cells(Row, .Columns("나이").Index).Value = patR.Age
            .Cells(Row, .Columns("차트번호").Index).Value = patR.Chart
            .Cells(Row, .Columns("병실").Index).Value = BscodeStr(patR.bsCode)
            .Cells(Row, .Columns("입원일자").Index).Value = Format(Val(patR.Ibymd), "0000-00-00")
            .Cells(Row, .Columns("적용일자").Index).Value = sFormat(patR.Ymd, "0000-00-00")
            .Cells(Row, .Columns("itAuto").Index).Value = patR.itAuto
        End With
    End Sub

    ''' <summary>
    ''' Saves one membership with pg_dc '0', pg_indate set to the current time as yyyyMMddHHmmss and
    ''' pg_inuser set to the user, leaving the update and cancel fields blank. If the table has a
    ''' primary or unique key matching these values, MySQL's REPLACE deletes the old row first. In
    ''' that case a previously cancelled row comes back active.
    ''' </summary>
    Private Sub patientDataAdd(patR As patientGroupRecord)
        Dim strSql As String

        strSql = " REPLACE INTO patientgroup "
        strSql = strSql & " ( pg_itauto, pg_chart, pg_ibymd, pg_psygubun, pg_ymd, pg_group, pg_groupname, pg_suname, pg_sex, pg_age, pg_bscode, pg_dc, pg_indate, pg_update, pg_dcdate, pg_inuser, "
        strSql = strSql & " pg_upuser, pg_dcuser, pg_etc1, pg_etc2, pg_etc3, pg_etc4, pg_etc5 ) "
        strSql = strSql & " VALUES ( "
        strSql = strSql & " " & patR.itAuto & ", '" & SqlEsc(patR.Chart) & "', '" & SqlEsc(patR.Ibymd) & "', "
        strSql = strSql & "'" & SqlEsc(patR.psyGubun) & "', '" & SqlEsc(patR.Ymd) & "', '" & SqlEsc(patR.Group) & "', "
        strSql = strSql & "'" & SqlEsc(patR.groupName) & "', '" & SqlEsc(patR.Suname) & "', '" & SqlEsc(patR.Sex) & "', "
        strSql = strSql & " " & patR.Age & ", '" & SqlEsc(patR.bsCode) & "', '0', DATE_FORMAT(now(),'%Y%m%d%H%i%s'), '', '', "
        strSql = strSql & "'" & SqlEsc(pUsrR.ID) & "', '', '', "
        strSql = strSql & "'', '', '', '', '' ) "
        modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir)

        ' it_group is kept in step only when psyGubun is blank. oneDelete clears it under the same
        ' condition.
        If Trim(patR.psyGubun) = "" Then
            strSql = " UPDATE it SET "
            strSql = strSql & " it_group = '" & SqlEsc(patR.Group) & "' "
            strSql = strSql & " WHERE it_auto = " & patR.itAuto & " "
            strSql = strSql & " AND it_chart = '" & SqlEsc(patR.Chart) & "' "
            strSql = strSql & " AND it_ibymd = '" & SqlEsc(patR.Ibymd) & "' "
            modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the items each time the combo gains focus, so groups added to groupbase since the
    ''' last load appear.
    ''' </summary>
    Private Sub cmbGroup_Enter(sender As Object, e As EventArgs) Handles cmbGroup.Enter
        GroupLoad()
    End Sub

    ''' <summary>
    ''' Rebuilds the combo items from groupbase for section '20', gubun gbGubun and index '0',
    ''' sorted by code. The current text is saved before Items.Clear and put back afterwards, so a
    ''' selection survives the refresh.
    ''' </summary>
    Private Sub GroupLoad()
        With cmbGroup
            Dim lstDs As DataTable = Nothing
            Dim strSql As String

            Dim sGroup As String = Trim(.Text)
            .Items.Clear()

            strSql = " SELECT gb_group, gb_groupname FROM groupbase "
            strSql = strSql & " WHERE gb_section = '20' "
            strSql = strSql & " AND gb_gubun = '" & SqlEsc(gbGubun) & "' "
            strSql = strSql & " AND gb_index = '0' "
            strSql = strSql & " ORDER BY gb_group ASC "
            lstDs = modCommon.My_SELECT(myCon, strSql, WSREC.DBDir)

            If lstDs.Rows.Count > 0 Then
                For Each lstRow As DataRow In lstDs.Rows
                    ' There are three spaces on each side of "|". Reading the code and the
                    ' name depends on this separator.
                    cmbGroup.Items.Add(Trim(lstRow.Item("gb_group") & "") & "   |   " & Trim(lstRow.Item("gb_groupname") & ""))
                Next
            End If

            lstDs.Dispose()
            lstDs = Nothing

            If sGroup <> "" Then
                cmbGroup.Text = sGroup
            End If
        End With
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        patientGroupDelete()
    End Sub

    ''' <summary>
    ''' Cancels every listed member of the selected group after confirmation, then clears the right
    ''' list and reloads the left sheet. The name is taken only when the text splits into exactly
    ''' two parts, as it does for items built by GroupLoad.
    ''' </summary>
    Private Sub patientGroupDelete()
        Dim strArr() As String = Split(cmbGroup.Text, "|")
        Dim sGroup As String = Trim(strArr(0))
        Dim sGroupName As String = ""
        If strArr.Length = 2 Then
            sGroupName = Trim(strArr(1))
        End If

        If Trim(sGroup) = "" Then
            modCommon.Msg("환자그룹을 선택하시고, 삭제하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If modCommon.Msg(sGroupName & "에 등록된 모든환자를 등록해제 하시겠습니까?", MessageBoxButtons.YesNo, 2, "") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        With sprList1.Sheets(0)
            ' Walks from the bottom up because oneDelete removes each row. Going upward keeps the
            ' indexes of rows not yet visited valid.
            For u As Integer = .RowCount - 1 To 0 Step -1
                Dim Chart As String = Trim(.Cells(u, .Columns("차트번호").Index).Value)

                If Chart <> "" Then
                    oneDelete(u, sGroup, Format(dtiYmd.Value, "yyyyMMdd"))
                End If
            Next

        End With

        Clear()
        listLoad()
    End Sub

    ''' <summary>
    ''' Cancels one membership by setting pg_dc to '1', stamping pg_upuser and pg_update. The row is
    ''' matched on itAuto, chart, admission date, gbGubun and the record's stored pg_ymd. It then
    ''' clears it_group when psyGubun is blank and removes the row from sprList1. A row without a
    ''' record in its Tag is left untouched.
    ''' </summary>
    Private Sub oneDelete(Row As Integer, iGroup As String, Ymd As String)
        Dim strSql As String

        With sprList1.Sheets(0)
            If TypeOf (.Cells(Row, 0).Tag) Is patientGroupRecord Then
                Dim patR As patientGroupRecord = DirectCast(.Cells(Row, 0).Tag, patientGroupRecord)
                patR.psyGubun = gbGubun
                patR.Group = iGroup

                strSql = " UPDATE patientgroup SET "
                strSql = strSql & " pg_dc = '1', "
                strSql = strSql & " pg_upuser = '" & SqlEsc(pUsrR.ID) & "', "
                strSql = strSql & " pg_update = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
                strSql = strSql & " WHERE pg_itauto = " & patR.itAuto & " "
                strSql = strSql & " AND pg_chart = '" & SqlEsc(patR.Chart) & "' "
                strSql = strSql & " AND pg_ibymd = '" & SqlEsc(patR.Ibymd) & "' "
                strSql = strSql & " AND pg_psygubun = '" & SqlEsc(patR.psyGubun) & "' "
                strSql = strSql & " AND pg_ymd = '" & SqlEsc(patR.Ymd) & "' "
                modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir)

                If Trim(patR.psyGubun) = "" Then
                    strSql = " UPDATE it SET "
                    strSql = strSql & " it_group = '' "
                    strSql = strSql & " WHERE it_auto = " & patR.itAuto & " "
                    strSql = strSql & " AND it_chart = '" & SqlEsc(patR.Chart) & "' "
                    strSql = strSql & " AND it_ibymd = '" & SqlEsc(patR.Ibymd) & "' "
                    modCommon.My_EXECUTE(myCon, strSql, WSREC.DBDir)
                End If

                ' Removing the row shifts the later rows up by one, which is why
                ' patientGroupDelete iterates in reverse.
                .RemoveRows(Row, 1)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The Delete key cancels the active row's membership without a confirmation prompt. It needs a
    ''' non-empty chart number and a selected group code. oneDelete already removes the row from the
    ''' right list, so only the left sheet is reloaded.
    ''' </summary>
    Private Sub sprList1_KeyDown(sender As Object, e As KeyEventArgs) Handles sprList1.KeyDown
        With sprList1.Sheets(0)
            Select Case e.KeyCode
                Case Keys.Delete
                    Dim Row As Integer = .ActiveRowIndex
                    If Row < 0 Then Exit Sub

                    If Trim(.Cells(Row, .Columns("차트번호").Index).Value) = "" Then Exit Sub

                    Dim strArr() As String = Split(cmbGroup.Text, "|")
                    Dim sGroup As String = Trim(strArr(0))
                    Dim sGroupName As String = ""
                    If strArr.Length = 2 Then
                        sGroupName = Trim(strArr(1))
                    End If

                    If Trim(sGroup) = "" Then
                        modCommon.Msg("환자그룹을 선택하시고, 삭제하세요.!!", MessageBoxButtons.OK, 1, "")
                        Exit Sub
                    Else
                        oneDelete(Row, sGroup, Format(dtiYmd.Value, "yyyyMMdd"))
                    End If

                    listLoad()
            End Select
        End With
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Clear()
        listLoad()
    End Sub

    ''' <summary>
    ''' Emptying the combo text needs no extra handling, because cmbGroup_SelectedIndexChanged stops
    ''' on an empty code.
    ''' </summary>
    Private Sub Clear()
        cmbGroup.Text = ""
        sprList1.Sheets(0).RowCount = 0

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads only the active left sheet for the new date. The right list keeps what it showed
    ''' until a group is chosen again or a patient is added.
    ''' </summary>
    Private Sub dtiYmd_ValueChanged(sender As Object, e As EventArgs) Handles dtiYmd.ValueChanged
        If FormLoadChk = True Then
            listLoad()
        End If
    End Sub

    ''' <summary>
    ''' Adds every "미등록" row whose column-0 cell is checked to the selected group. Both lists are
    ''' reloaded only if at least one row was processed.
    ''' </summary>
    Private Sub 선택추가_Click(sender As Object, e As EventArgs) Handles 선택추가.Click
        Dim strArr() As String = Split(cmbGroup.Text, "|")
        Dim sGroup As String = Trim(strArr(0))
        Dim sGroupName As String = ""
        If strArr.Length = 2 Then
            sGroupName = Trim(strArr(1))
        End If

        If Trim(sGroup) = "" Then
            modCommon.Msg("환자그룹을 선택하시고, 추가하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Re-reads the name as everything after the first "|" of the combo text, whatever the
        ' length of the code.
        Dim sepPos As Integer = InStr(cmbGroup.Text, "|")
        ' For example, text "007   |   A|B" splits into three parts, so the earlier check leaves
        ' the name blank, while this line yields "A|B".
        If sepPos > 0 Then sGroupName = Trim(Microsoft.VisualBasic.Mid(cmbGroup.Text, sepPos + 1))
        Dim refreshR As Boolean = False
        Dim Ymd As String = Format(dtiYmd.Value, "yyyyMMdd")

        With sprList0.Sheets(0)
            For u As Integer = 0 To .RowCount - 1
                ' Column 0 holds the selection check box. The same column is excluded from
                ' double-click handling.
                If .Cells(u, 0).Value = True Then
                    oneInsert(u, sGroup, sGroupName, Ymd)
                    refreshR = True
                End If
            Next
        End With

        If refreshR = True Then
            listLoad()
            patientGroupList(sGroup)
        End If
    End Sub

    ''' <summary>
    ''' Takes a copy of the row's Tag record, fills in the date, gbGubun, group code and name, and
    ''' saves it. It skips rows with an empty chart number and charts already shown in sprList1.
    ''' </summary>
    Private Sub oneInsert(Row As Integer, iGroup As String, groupName As String, Ymd As String)
        Dim patR As New patientGroupRecord

        With sprList0.Sheets(0)
            If TypeOf (.Cells(Row, 0).Tag) Is patientGroupRecord Then
                patR = DirectCast(.Cells(Row, 0).Tag, patientGroupRecord)
                patR.Ymd = Ymd
                patR.psyGubun = gbGubun
                patR.Group = iGroup
                patR.groupName = groupName

                If Trim(patR.Chart) <> "" Then
                    If existInsert(patR.Chart) = False Then
                        patientDataAdd(patR)
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Scans only the chart numbers currently shown in sprList1 and returns True on the first
    ''' match. Empty cells never match.
    ''' </summary>
    Private Function existInsert(Chart As String) As Boolean
        Dim Rtn As Boolean = False
        With sprList1.Sheets(0)
            For u As Integer = 0 To .RowCount - 1
                Dim iChart As String = Trim(.Cells(u, .Columns("차트번호").Index).Value)
                If iChart <> "" AndAlso iChart = Chart Then
                    Rtn = True
                    Return Rtn
                End If
            Next
        End With

        Rtn = False
        Return Rtn
    End Function

    ''' <summary>
    ''' Double-clicking a data cell, other than the check-box column, on the "미등록" sheet adds that
    ''' one patient to the selected group. It then refreshes the right list and the left sheet.
    ''' </summary>
    Private Sub sprList0_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList0.CellDoubleClick
        If sprList0.ActiveSheet.SheetName <> "미등록" Then Exit Sub
        If e.ColumnHeader = True Then Exit Sub
        If e.Row < 0 Then Exit Sub
        If e.Column = 0 Then Exit Sub

        Dim strArr() As String = Split(cmbGroup.Text, "|")
        Dim sGroup As String = Trim(strArr(0))
        Dim sGroupName As String = ""
        If strArr.Length = 2 Then
            sGroupName = Trim(strArr(1))
        End If

        If Trim(sGroup) = "" Then
            modCommon.Msg("환자그룹을 선택하시고, 추가하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        Else
            oneInsert(e.Row, sGroup, sGroupName, Format(dtiYmd.Value, "yyyyMMdd"))
            patientGroupList(sGroup)
            listLoad()
        End If
    End Sub

    ''' <summary>
    ''' A right click on a "미등록" data row first makes the clicked cell active, so the context menu
    ''' acts on that row. The ctms menu then opens at the mouse position.
    ''' </summary>
    Private Sub sprList0_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprList0.CellClick
        If e.Button = MouseButtons.Right Then
            If e.ColumnHeader = True Then Exit Sub
            If e.Row < 0 Then Exit Sub
            If sprList0.ActiveSheet.SheetName <> "미등록" Then Exit Sub

            modComSpread.SetActiveCell_RClick(sprList0, e)
            ctms.Show(System.Windows.Forms.Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Switching between "미등록" and "그룹별" reloads the newly active sheet, once the form has loaded.
    ''' </summary>
    Private Sub sprList0_ActiveSheetChanged(sender As Object, e As EventArgs) Handles sprList0.ActiveSheetChanged
        If FormLoadChk = True Then
            listLoad()
        End If
    End Sub

    ''' <summary>
    ''' Returns the trimmed gb_groupname of the first matching groupbase row, or "" when none
    ''' matches. gIndex is inserted as text inside quotes, so 0 becomes '0'.
    ''' </summary>
    Public Function groupBaseNameSeek(gbSection As String, gbGubun As String, gIndex As Integer, nGroup As String) As String
        Dim lstDs As DataTable = Nothing
        Dim strSql As String
        Dim Rtn As String

        strSql = " SELECT gb_groupname FROM groupbase "
        strSql = strSql & " WHERE gb_section = '" & SqlEsc(gbSection) & "' "
        strSql = strSql & " AND gb_gubun = '" & SqlEsc(gbGubun) & "' "
        strSql = strSql & " AND gb_index = '" & gIndex & "' "
        strSql = strSql & " AND gb_group = '" & SqlEsc(nGroup) & "' "
        strSql = strSql & " ORDER BY gb_group ASC "
        lstDs = modCommon.My_SELECT(myCon, strSql, WSREC.DBDir)

        If lstDs.Rows.Count = 0 Then
            Rtn = ""
        Else
            Rtn = Trim(lstDs.Rows(0).Item("gb_groupname") & "")
        End If
        lstDs.Dispose()
        lstDs = Nothing
        groupBaseNameSeek = Rtn
    End Function
End Class
