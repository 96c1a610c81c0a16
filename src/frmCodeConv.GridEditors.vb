#Region " 코드 변환  frmCodeConv.vb --> frmCodeConv.Designer.vb "
'>>> 심평원코드 변환
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.clsSpread

Imports System.ComponentModel
Imports System.Data
Imports System.Windows.Forms

Imports Devcomponents.DotNetBar
Imports pelnodexModels
Imports pelnodexModComSpread.modComSpread

Partial Public Class frmCodeConv
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Holds one code-conversion pair: each o-prefixed field has an n-prefixed counterpart for the
    ''' value before and after conversion, except ndpYoyangkiho, which exists only on the after
    ''' side.
    ''' </summary>
    Private Structure convRecord
        Public oCode As String
        Public oName As String
        Public oGu As String
        Public oYewe As String
        Public oIlto As Double
        Public odpCode As String
        '>>>예양기관 첨가(2017년4월)
        Public oHCode As String
        Public oMCode As String
        Public oYakgu As String
        Public oGasan As String
        Public oKwamok As String
        Public oGiwang As String
        Public oSangHae As String
        Public nCode As String
        Public nName As String
        Public nGu As String
        Public nYewe As String
        Public nIlto As Double
        Public ndpCode As String
        Public ndpYoyangkiho As String  '>>비급여프로그램 예양기관
        '>>>예양기관 첨가(2017년4월)
        Public nHCode As String
        Public nMCode As String
        Public nYakgu As String
        Public nGasan As String
        Public nKwamok As String
        Public nGiwang As String
        Public nSangHae As String

        ''' <summary>
        ''' Resets every string field to "" and both day-dose fields to 0. Because this is a
        ''' structure, string fields start as Nothing until this is called.
        ''' </summary>
        Public Sub Initialize()
            Me.oCode = ""
            Me.oName = ""
            Me.oGu = ""
            Me.oYewe = ""
            Me.oIlto = 0
            Me.odpCode = ""
            Me.oHCode = ""
            Me.oMCode = ""
            Me.oYakgu = ""
            Me.oGasan = ""
            Me.oKwamok = ""
            Me.oGiwang = ""
            Me.oSangHae = ""

            Me.nCode = ""
            Me.nName = ""
            Me.nGu = ""
            Me.nYewe = ""
            Me.nIlto = 0
            Me.ndpCode = ""
            Me.ndpYoyangkiho = ""
            Me.nHCode = ""
            Me.nMCode = ""
            Me.nYakgu = ""
            Me.nGasan = ""
            Me.nKwamok = ""
            Me.nGiwang = ""
            Me.nSangHae = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Toggles the check cell in the clicked header column for every row that GetRowList returns
    ''' for the given code columns. Other rows are left untouched.
    ''' </summary>
    Private Sub SpreadColumnHeaderClickCheckAll(spread As FpSpread, e As CellClickEventArgs, codeColumns() As Integer)
        Dim sheet As SheetView = spread.ActiveSheet
        '-- code=='0'인경우 제외시키기위해
        If sheet.RowCount = 0 Then
            Return
        End If
        ' If no row qualifies there is nothing to toggle, and codeRows(0) below would fail on the
        ' empty list.
        Dim codeRows As List(Of Integer) = GetRowList(sheet, codeColumns)
        If codeRows.Count = 0 Then
            Return
        End If
        '-- 첫번째 값 기준으로 전체 변환 or 해제
        Dim isCheck As Boolean = sheet.Cells(codeRows(0), e.Column).Value
        For Each codeRow As Integer In codeRows
            sheet.Cells(codeRow, e.Column).Value = Not isCheck
        Next
    End Sub

    '' <summary>
    '' sprys Cell Click
    '' 
    '' 변환열을 클릭하면 클릭한 열의 값이 콘트롤(콤보박스, 텍스트박스)으로 변환되어 선택시
    '' 선택한 값이 해당 열에 적용됨.
    '' </summary>
    Private Sub sprYs_CellClick(sender As Object, e As CellClickEventArgs) Handles sprYs.CellClick

        '-- SpreadList의 MasterSheet
        With sprYs.ActiveSheet

            ' A right-click on a header picks one editor for the column, shows it and hides the
            ' others. It records the column in rightCol, which the editor's KeyDown or selection
            ' handler later reads to fill the whole column.
            If e.ColumnHeader Then
                Select Case e.Button
                    Case MouseButtons.Right
                        Select Case e.Column
                            ' The matching "before" and "after" columns share one case, so both
                            ' sides of a pair use the same editor.
                            Case .Columns("G_전").Index, .Columns("G_후").Index
                                '-- 현재열을 변환할 구분 열로 매개변수 rightCol에 설정
                                rightCol = e.Column

                                txtGu.Visible = True
                                txtYewe.Visible = False
                                txtIlto.Visible = False
                                cmbDpCode.Visible = False

                                txtGu.Focus()

                                Call SprHeader_Ctrl(sprYs, e.Column, txtGu, 0, 1)
                            Case .Columns("예_전").Index, .Columns("예_후").Index
                                '-- 현재열을 변환할 예양기관 열로 매개변수 rightCol에 설정
                                rightCol = e.Column

                                txtGu.Visible = False
                                txtYewe.Visible = True
                                txtIlto.Visible = False
                                cmbDpCode.Visible = False

                                txtYewe.Focus()
                                Call SprHeader_Ctrl(sprYs, e.Column, txtYewe, 0, 1)
                            Case .Columns("일투_전").Index, .Columns("일투_후").Index
                                '-- 현재열을 변환할 일투 열로 매개변수 rightCol에 설정
                                rightCol = e.Column

                                txtGu.Visible = False
                                txtYewe.Visible = False
                                txtIlto.Visible = True
                                cmbDpCode.Visible = False

                                txtIlto.Focus()
                                Call SprHeader_Ctrl(sprYs, e.Column, txtIlto, 0, 1)
                            Case .Columns("위탁기관_전").Index, .Columns("위탁기관_후").Index
                                '-- 현재열을 변환할 위탁기관 열로 매개변수 rightCol에 설정
                                rightCol = e.Column

                                txtGu.Visible = False
                                txtYewe.Visible = False
                                txtIlto.Visible = False
                                cmbDpCode.Visible = True

                                cmbDpCode.Focus()
                                Call SprHeader_Ctrl(sprYs, e.Column, cmbDpCode, 0, 1)
                            Case .Columns("타상병_전").Index, .Columns("타상병_후").Index
                                ' The Ta column is filled only on rows that GetRowList returns for
                                ' the old and new code columns. With no such rows, no dialog is
                                ' shown.
                                Dim codeRows As List(Of Integer) = GetRowList(sprYs.ActiveSheet, New Integer() {.Columns("구코드").Index, .Columns("신코드").Index})
                                If codeRows.Count = 0 Then
                                    Return
                                End If
                                '-- 변환전/후 의미를 현재 클릭한 칸의 태그로
                                Dim prevText As String = Strings.Right(CType(.Columns(e.Column).Tag, String), 1)
                                '-- {전체/변환안함, 일반진료, 타상병진료}
                                Dim tas As String() = GetTaArray(prevText)
                                Dim ta As String = myDialog.ShowList(tas.ToDictionary(Function(x) x, Function(x) x), "항목을 선택하세요.")
                                ' In VB, comparing a String to Nothing is also true for "". So
                                ' both a cancelled dialog and an empty selection leave the column
                                ' unchanged.
                                If ta = Nothing Then
                                    Return
                                End If
                                ' The chosen text is stored verbatim, including its leading code
                                ' character or blank prefix.
                                For Each codeRow As Integer In codeRows
                                    .Cells(codeRow, e.Column).Value = ta
                                Next
                        End Select
                    Case Else

                End Select

            Else
                ' A left-click on a body cell turns only that cell into a combo box. Columns whose
                ' Tag does not end in "전" or "후" are ignored.
                With sprYs.ActiveSheet
                    '-- cell태그에서 태그값/순번꼬리로 "전"/"후"값을 반환
                    Dim dosunGubun As String = Strings.Right(CType(.Columns(e.Column).Tag, String), 1)
                    If dosunGubun <> "전" AndAlso dosunGubun <> "후" Then
                        Exit Sub
                    End If
                    Dim columnIndex As Integer = e.Column
                    ' Column names are built from the Tag suffix, so a click in a "before" column
                    ' only ever matches "before" names, and the same holds for "after".
                    Select Case columnIndex
                        Case .Columns($"G_{dosunGubun}").Index
                            guComboSet(e.Row, e.Column)
                        Case .Columns($"예_{dosunGubun}").Index
                            yeweComboSet(e.Row, e.Column)
                        Case .Columns($"위탁기관_{dosunGubun}").Index
                            '-- 항='09' 의 경우만 콤보박스
                            If Trim(.Cells(e.Row, .Columns($"항_{dosunGubun}").Index).Text) = "09" Then
                                dpCodeComboSet(e.Row, e.Column)
                            End If
                        Case Else
                    End Select
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Enter writes the typed value into every data row of the column chosen by the last header
    ''' right-click. Other keys do nothing.
    ''' </summary>
    Private Sub txtGu_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGu.KeyDown
        Dim strGu As String = ""

        Select Case e.KeyCode
            Case Keys.Enter
                ' Only the first character is used, which matches the one-character codes at the
                ' start of the guComboSet items.
                strGu = Strings.Left(txtGu.Text, 1)

                ' rightCol below 1 means no header editor has been chosen, so column 0 is never
                ' written from here.
                If rightCol >= 1 Then
                    spreadValueChange(rightCol, strGu, False)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Leaving the box clears and hides it, so each header edit starts empty and needs a new
    ''' right-click.
    ''' </summary>
    Private Sub txtGu_LostFocus(sender As Object, e As EventArgs) Handles txtGu.LostFocus
        txtGu.Text = ""
        txtGu.Visible = False
    End Sub

    Private Sub txtYewe_KeyDown(sender As Object, e As KeyEventArgs) Handles txtYewe.KeyDown
        Dim strYewe As String = ""

        Select Case e.KeyCode
            Case Keys.Enter
                ' Only the first two characters of the typed text are applied.
                strYewe = Strings.Left(txtYewe.Text, 2)

                If rightCol >= 1 Then
                    spreadValueChange(rightCol, strYewe, False)
                End If
        End Select
    End Sub

    Private Sub txtYewe_LostFocus(sender As Object, e As EventArgs) Handles txtYewe.LostFocus
        txtYewe.Text = ""
        txtYewe.Visible = False
    End Sub

    Private Sub txtIlto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtIlto.KeyDown
        Dim strIlto As String = ""

        Select Case e.KeyCode
            Case Keys.Enter
                ' The trimmed text goes through myVal, and the result is kept as a string for
                ' writing into the cells.
                strIlto = myVal(Trim(txtIlto.Text))

                ' Values that myVal evaluates below 1 are not applied, so an empty or zero entry
                ' leaves the column unchanged.
                If Not myVal(strIlto) < 1 Then
                    If rightCol >= 1 Then
                        spreadValueChange(rightCol, strIlto, False)
                    End If
                End If
        End Select
    End Sub

    Private Sub txtIlto_LostFocus(sender As Object, e As EventArgs) Handles txtIlto.LostFocus
        txtIlto.Text = ""
        txtIlto.Visible = False
    End Sub

    ''' <summary>
    ''' The list is rebuilt from the database on every drop-down, so it reflects the current dp
    ''' rows.
    ''' </summary>
    Private Sub cmbDpCode_DropDown(sender As Object, e As EventArgs) Handles cmbDpCode.DropDown
        dpComboSet()
    End Sub

    ''' <summary>
    ''' Fills the header combo with dp rows of dp_gubun '01', excluding code '00', ordered by code.
    ''' Each item is HLeft of the code to 5, a space, then the name.
    ''' </summary>
    Private Sub dpComboSet()
        Dim Sql As String
        Dim Adt As DataTable

        cmbDpCode.Items.Clear()

        Sql = " SELECT dp_code, dp_myung FROM dp "
        Sql = Sql & " WHERE dp_gubun = '01' "
        Sql = Sql & " AND dp_code <> '00' "
        Sql = Sql & " ORDER BY dp_code ASC   "

        Adt = My_SELECT(myCon, Sql, WSREC.DBDir)
        ' On an empty result the table is released and the combo stays empty, because the items
        ' were cleared above.
        If Adt.Rows.Count <= 0 Then
            Adt.Dispose()
            Adt = Nothing
            Exit Sub
        End If
        For Each Row As DataRow In Adt.Rows
            cmbDpCode.Items.Add(HLeft(Trim(Row.Item("dp_code") & ""), 5, False) & " " & Trim(Row.Item("dp_myung") & ""))
        Next

        Adt.Dispose()
        Adt = Nothing
    End Sub

    Private Sub cmbDpCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbDpCode.KeyDown
        Dim strDpCode As String = ""

        Select Case e.KeyCode
            Case Keys.Enter
                ' The first five characters of the trimmed text are taken as the code, matching
                ' the five-character field that HLeft builds for the items.
                strDpCode = Strings.Left(Trim(cmbDpCode.Text), 5)

                ' Codes that myVal evaluates below 1 are skipped, so a blank or non-numeric entry
                ' does not overwrite the column.
                If Not myVal(strDpCode) < 1 Then
                    If rightCol >= 1 Then
                        spreadValueChange(rightCol, strDpCode, False)
                    End If
                End If
            Case Else
        End Select
    End Sub

    Private Sub cmbDpCode_LostFocus(sender As Object, e As EventArgs) Handles cmbDpCode.LostFocus
        cmbDpCode.Text = ""
        cmbDpCode.Visible = False
    End Sub

    ''' <summary>
    ''' Writes sValue as text into column Col for rows 0 through the last row that holds data. Blank
    ''' rows in between are also written. When the sheet has no data, GetLastNonEmptyRow returns -1
    ''' and the loop does nothing.
    ''' </summary>
    Private Sub spreadValueChange(Col As Integer, sValue As String, Optional numericValue As Boolean = False)
        Dim nRow As Integer = 0

        With sprYs.ActiveSheet
            Dim lCnt As Integer
            lCnt = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For nRow = 0 To lCnt
                .Cells(nRow, Col).Text = sValue
            Next
        End With
    End Sub

    ''' <summary>
    ''' Picking an item applies it at once, with the same five-character cut and the same guards as
    ''' pressing Enter in the combo.
    ''' </summary>
    Private Sub cmbDpCode_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbDpCode.SelectedValueChanged
        Dim strDpCode As String = ""

        strDpCode = Strings.Left(Trim(cmbDpCode.Text), 5)

        If Not myVal(strDpCode) < 1 Then
            If rightCol >= 1 Then
                spreadValueChange(rightCol, strDpCode, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Installs an editable combo with a fixed list on one cell. Each item starts with its
    ''' one-character code and a space, which is the same form txtGu keeps.
    ''' </summary>
    Private Sub guComboSet(Row As Integer, Col As Integer)
        Dim cx As New ComboBoxCellType
        Dim l As New List(Of String)

        l.Add("1 보험100%")
        l.Add("2 비급여")
        l.Add("3 100/100")
        l.Add("5 삭제")
        l.Add("6 삭제(공상제외)")
        l.Add("8 Refue/Self")
        l.Add("9 Free")
        l.Add("A 100/50")
        l.Add("B 100/80")
        l.Add("D 100/30")
        l.Add("E 100/90")

        ' Because the combo is editable, the user can type a value that is not in the list.
        cx.Editable = True
        cx.Items = l.ToArray
        cx.AutoSearch = AutoSearch.No
        cx.ListWidth = 150

        sprYs.ActiveSheet.Cells(Row, Col).CellType = cx
    End Sub

    ''' <summary>
    ''' Builds the cell combo from br rows whose code starts with '03'. MID drops that two-character
    ''' prefix, so each item shows the rest of the code, a space, then the name.
    ''' </summary>
    Private Sub yeweComboSet(Row As Integer, Col As Integer)
        Dim Sql As String
        Dim Adt As DataTable

        Dim cx As New ComboBoxCellType
        Dim l As New List(Of String)

        Sql = " SELECT MID(br_code, 3) AS yewe, br_myung FROM br "
        Sql = Sql & " WHERE LEFT(br_code,  2) = '03' "
        Sql = Sql & " ORDER BY br_code ASC   "

        Adt = My_SELECT(myCon, Sql, WSREC.DBDir)
        ' An empty result still installs a combo, just with no items.
        If Adt.Rows.Count > 0 Then
            For Each dr As DataRow In Adt.Rows
                l.Add(Trim(dr.Item("yewe") & "") & " " & Trim(dr.Item("br_myung") & ""))
            Next
        End If
        Adt.Dispose()
        Adt = Nothing

        cx.Editable = True
        cx.Items = l.ToArray
        cx.AutoSearch = AutoSearch.No
        cx.ListWidth = 500

        sprYs.ActiveSheet.Cells(Row, Col).CellType = cx
    End Sub

    ''' <summary>
    ''' Uses the same dp query and item format as dpComboSet, but installs the list as a cell type
    ''' on the clicked cell instead of the header combo box.
    ''' </summary>
    Private Sub dpCodeComboSet(Row As Integer, Col As Integer)
        Dim Sql As String
        Dim Adt As DataTable

        Dim cx As New ComboBoxCellType
        Dim l As New List(Of String)

        Sql = " SELECT dp_code, dp_myung FROM dp "
        Sql = Sql & " WHERE dp_gubun = '01' "
        Sql = Sql & " AND dp_code <> '00' "
        Sql = Sql & " ORDER BY dp_code ASC   "

        Adt = My_SELECT(myCon, Sql, WSREC.DBDir)
        If Adt.Rows.Count > 0 Then
            For Each dr As DataRow In Adt.Rows
                l.Add(HLeft(Trim(dr.Item("dp_code") & ""), 5, False) & " " & Trim(dr.Item("dp_myung") & ""))
            Next
        End If
        Adt.Dispose()
        Adt = Nothing

        cx.Editable = True
        cx.Items = l.ToArray
        cx.AutoSearch = AutoSearch.No
        cx.ListWidth = 300

        sprYs.ActiveSheet.Cells(Row, Col).CellType = cx
    End Sub

    ''' <summary>
    ''' Returns three items. For "전" the first is "  전체"; for anything else it is "  변환안함". The two
    ''' leading spaces put the blank code in the same position as the "0 " and "1 " codes.
    ''' </summary>
    Private Function GetTaArray(prevText As String) As String()
        Return New String() {If(prevText = "전", "  전체", "  변환안함"), "0 일반진료", "1 타상병진료"}
    End Function
    ''' <summary>
    ''' Sets a column-wide GcCombo cell type on both Ta columns of sheet 0, so every row offers the
    ''' same three choices as the header dialog.
    ''' </summary>
    Private Sub TaComboSet()
        Dim gubuns As String() = {"전", "후"}
        For Each g As String In gubuns
            '-- 전체, 변환안함
            Dim gccomboController As New GcComboCellController(120, 500, 0, 0)
            gccomboController.ColumnAdd("선택", 120)
            '-- 아이템추가
            Dim tas As String() = GetTaArray(g)
            For Each tayn As String In tas
                gccomboController.ItemsAdd(New Object() {tayn}, Nothing, Nothing)
            Next
            With sprYs.Sheets(0)
                .Columns($"타상병_{g}").CellType = gccomboController.gcComboCellType
            End With
        Next
    End Sub

    ''' <summary>
    ''' Applies to sprSk, not sprYs. Items come from kt rows with prefix '16', excluding those whose
    ''' next two characters are '00'. The prefix is stripped for display.
    ''' </summary>
    Private Sub kwamokComboSet(Row As Integer, Col As Integer)
        Dim Sql As String
        Dim Adt As DataTable
        Dim cx As New ComboBoxCellType
        Dim l As New List(Of String)

        Sql = " Select MID(kt_code, 3) As kwamok, kt_myung FROM kt "
        Sql = Sql & " WHERE LEFT(kt_code,  2) = '16' "
        Sql = Sql & " AND MID(kt_code, 3, 2) <> '00' "
        Sql = Sql & " ORDER BY kt_code ASC   "

        Adt = My_SELECT(myCon, Sql, WSREC.DBDir)
        If Adt.Rows.Count > 0 Then
            For Each dr As DataRow In Adt.Rows
                l.Add(Trim(dr.Item("kwamok") & "") & " " & Trim(dr.Item("kt_myung") & ""))
            Next
        End If
        Adt.Dispose()
        Adt = Nothing

        cx.Editable = True
        cx.Items = l.ToArray

        cx.AutoSearch = AutoSearch.No
        sprSk.ActiveSheet.Cells(Row, Col).CellType = cx
    End Sub

    ''' <summary>
    ''' Installs an editable combo from GetSanghaeList on one sprSk cell. Typed values outside the
    ''' list are allowed.
    ''' </summary>
    Private Sub SanghaeComboSet(ByVal row As Integer, ByVal col As Integer)

        Dim sanghaeList As List(Of String) = GetSanghaeList()
        Dim sanghaeCombo As New ComboBoxCellType
        sanghaeCombo.Editable = True
        sanghaeCombo.Items = sanghaeList.ToArray

        sanghaeCombo.ListWidth = 300

        With sprSk.Sheets(0)
            .Cells(row, col).CellType = sanghaeCombo
        End With
    End Sub

    Private Sub txtChart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtChart.KeyDown
        Dim Sql As String
        Dim Adt As DataTable
        Dim vChart As String
        Dim vSuname As String

        Select Case e.KeyCode
            Case Keys.Enter
                vChart = txtChart.Text
                ' Numeric input is zero-padded to eight digits before lookup. For example, "42"
                ' becomes "00000042", so shorter chart numbers match the stored form.
                If IsNumeric(vChart) Then
                    vChart = Format(Val(vChart), "00000000")
                Else
                    Msg("차트번호를 확인하세요", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If

                Sql = " SELECT wj_suname FROM wj WHERE wj_chart = '" & vChart & "' "
                Adt = My_SELECT(myCon, Sql, WSREC.DBDir)
                If Adt.Rows.Count > 0 Then
                    vSuname = Trim(Adt.Rows(0).Item("wj_suname") & "")
                Else
                    ' When no chart matches, the chart box and the name box are both cleared, so a
                    ' stale name is never left beside an invalid number.
                    Msg("해당 차트는 존재하지 않습니다.", MessageBoxButtons.OK, 1, "")
                    vChart = ""
                    vSuname = ""
                End If

                txtChart.Text = vChart
                txtSuname.Text = vSuname

                Adt.Dispose()
                Adt = Nothing
        End Select
    End Sub


    ''' <summary>
    ''' Setting the row count to 0 before 1000 discards all existing rows, so both sheets come back
    ''' as 1000 empty rows.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        '원장
        With sprYs.Sheets(0)
            .RowCount = 0
            .RowCount = 1000
        End With

        '상병
        With sprSk.Sheets(0)
            .RowCount = 0
            .RowCount = 1000
        End With
    End Sub


End Class
#End Region
