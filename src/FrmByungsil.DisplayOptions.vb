' These handlers restore, apply and save display settings for the ward list grids: which print
' columns are shown, font size and row height, column layout, sort order and discharge filters.
' Saved choices live in My.MySettings and are read on setup or written as soon as a control
' changes. The flags FormLoadchk and _isLoaded stop handlers from running while the form is still
' loading. After that, most handlers rebuild a list through listOfShort2, listOfShort3, listOfLong
' or listLoad. OperationFind loads the operation rows for a set of charts once, then fills
' operation fields into each ibwonRecord.
Imports FarPoint.Win
Imports DevExpress.Utils
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports pelnodexModCommon.OperationData
Imports pelnodexModels.Hospital
Imports DevComponents.DotNetBar

Partial Public Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

    '콤보박스 선택 변화를 체크 : False 상태에선 이벤트 처리 안함

    Private Structure BsList
        Public bsCode As String
        Public Row As Integer
    End Structure

    ''' <summary>
    ''' Per-patient row record; OperationFind.SetOperation fills Operation, opDate, POD and
    ''' isOperationData only when a matching operation is found.
    ''' </summary>
    Private Structure ibwonRecord
        Public itAuto As Integer
        Public Saup As String
        Public Ymd As String
        Public Chart As String
        Public Ibymd As String
        Public Teymd As String
        Public Yuhyung As String

        Public Jinchal As String
        Public jinchalMyung As String

        Public Suname As String
        Public Jumin As String
        Public Sex As String
        Public Age As String
        Public bsCode As String
        Public Byungsil As String
        Public HD As Integer
        Public opDate As String
        Public POD As Integer
        Public Remark As String
        Public opName As String
        Public Piboname As String
        Public Tel As String
        Public hpTel As String
        Public Inymd As String
        Public Operation As String
        Public Bigo As String
        Public Guardianname As String
        Public GuardianTel As String

        Public isOperationData As Boolean

        '2023-06-23 자보
        Public jaboKiho As String
        Public jaboName As String
    End Structure

    Private Structure NamesRecord
        Public Chart As String
        Public Yuhyung As String
        Public Yuhyungmyung As String
        Public Suname As String
        Public Sex As String
        Public Age As String
        Public Byungsil As String
        Public Ibymd As String
        Public Opymd As String
        Public Jinchal As String
        Public jinchalMyung As String
        Public Kwamok As String
        Public Kwamyung As String
        Public Remark As String
        Public Post As String
        Public Juso As String
        Public Bunji As String
    End Structure

    ''' <summary>
    ''' Built once per DataTable, then SetOperation is called for each patient record; the
    ''' constructor must run first because it loads the operation data.
    ''' </summary>
    Private Class OperationFind
        Private ReadOnly sv As FarPoint.Win.Spread.SheetView
        Private ReadOnly _dataTable As DataTable
        Private ReadOnly ymd As String
        Private opFind As Find = New Find()

        Public Sub New(sv As FarPoint.Win.Spread.SheetView, dT As DataTable, ymd As String)
            Me.sv = sv
            Me._dataTable = dT
            Me.ymd = ymd

            ' Collects the trimmed it_chart of every row; concatenating with "" turns a DBNull
            ' chart into an empty string instead of failing.
            Dim codes As String() = dT.Rows.Cast(Of Object)().Select(Function(r) Trim(r("it_chart") & "")).ToArray()
            opFind.SetCodeArray(codes)
            ' The codes, columns and op_dc filter are set before SetData is called.
            opFind.SetFromQuery("op_auto, op_chart, op_y_symd, op_symd, op_susulmyung")
            opFind.SetWhereQuery("AND op_dc <> '1'")
            opFind.SetData()
        End Sub

        ''' <summary>
        ''' The record is passed ByRef because ibwonRecord is a structure, so a copy passed ByVal
        ''' would not carry the filled fields back to the caller.
        ''' </summary>
        Friend Sub SetOperation(row As Integer, ByRef ibR As ibwonRecord)
            ' Keeps operations for this chart that are scheduled or performed on or before ymd and
            ' scheduled on or after admission, newest first, so the first entry is the most recent
            ' qualifying operation.
            Dim opList As List(Of pelnodexModCommon.OperationModel) = opFind.GetList(String.Format("op_chart = '{0}' AND (op_y_symd <= '{1}' OR op_symd <= '{2}') AND op_y_symd >= '{3}'", ibR.Chart, ymd, ymd, ibR.Ibymd), "op_y_symd DESC, op_symd DESC")
            If opList.Count > 0 Then
                Dim op As pelnodexModCommon.OperationModel = opList(0)
                ibR.Operation = op.susulmyung
                ibR.opDate = op.ymd
                ' POD is the whole days from the operation date to now, so an operation dated
                ' three days ago gives 3.
                ibR.POD = (Date.Now - pelnodexModCommon.modCommon.getDate(op.ymd, Date.MinValue)).Days
                ibR.isOperationData = True
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Applies the saved print-column selection: checkbox states and grid column visibility are set
    ''' together so the grid matches the panel.
    ''' </summary>
    Private Sub ByungsilPrintGubunSet()
        '저장정보에서 읽기
        Dim s As My.MySettings
        s = New My.MySettings()

        ' With no saved selection, only the select-all box is checked and the columns keep their
        ' current visibility.
        If s.byungsil_PrintGubun Is Nothing Then
            Me.chkPG_chkAll.Checked = True
            Exit Sub
        End If

        Dim sheetView1 As FarPoint.Win.Spread.SheetView = Me.ResultSheet.Sheets(0)

        '모든 체크 해제 및 그리드 칼럼 숨김
        For Each ctl As Control In flpnlPrintGu.Controls
            If TypeOf ctl Is DevComponents.DotNetBar.Controls.CheckBoxX Then
                CType(ctl, DevComponents.DotNetBar.Controls.CheckBoxX).Checked = False

                ' Each checkbox is tied to the grid column keyed by the checkbox's control name;
                ' checkboxes without such a column only change their check state.
                Dim col As Column = sheetView1.Columns(ctl.Name)
                If (col IsNot Nothing) Then
                    col.Visible = False
                End If
            End If
        Next

        '해당 체크 선택 : s.byungsil_PrintGubun.Count = 0 이면 체크 안함
        For I As Integer = 0 To s.byungsil_PrintGubun.Count - 1
            Dim Str As String = s.byungsil_PrintGubun(I)
            ' Controls.Item returns Nothing for a saved name that no longer matches a control, so
            ' such entries are skipped.
            Dim chk As DevComponents.DotNetBar.Controls.CheckBoxX = CType(flpnlPrintGu.Controls.Item(Str), DevComponents.DotNetBar.Controls.CheckBoxX)

            If chk IsNot Nothing Then
                chk.Checked = True
                Dim col As Column = sheetView1.Columns(CType(chk, Control).Name)
                If (col IsNot Nothing) Then
                    col.Visible = True
                End If
            End If

        Next

        ' Select-all ends up checked only when every checkbox in the panel is checked; the loop
        ' stops at the first unchecked one.
        Dim allChk As Boolean = True
        For Each ctl As Control In flpnlPrintGu.Controls
            If TypeOf ctl Is DevComponents.DotNetBar.Controls.CheckBoxX Then
                If Not CType(ctl, DevComponents.DotNetBar.Controls.CheckBoxX).Checked Then
                    allChk = False
                    Exit For
                End If
            End If
        Next

        Me.chkPG_chkAll.Checked = allChk

        sheetView1 = Nothing
    End Sub

    ''' <summary>
    ''' Every control in flpnlPrintGu is cast to CheckBoxX here without a type check, so the panel
    ''' is expected to hold only those checkboxes.
    ''' </summary>
    Private Sub chkPG_chkAll_Click(sender As Object, e As EventArgs) Handles chkPG_chkAll.Click

        If chkPG_chkAll.Checked Then
            For I As Integer = 0 To flpnlPrintGu.Controls.Count - 1
                ' A box is set only when its state differs, so boxes already in the target state
                ' raise no change event.
                If CType(flpnlPrintGu.Controls(I), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = False Then
                    CType(flpnlPrintGu.Controls(I), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = True
                End If
            Next
        Else
            For I As Integer = 0 To flpnlPrintGu.Controls.Count - 1
                If CType(flpnlPrintGu.Controls(I), DevComponents.DotNetBar.Controls.CheckBoxX).Checked Then
                    CType(flpnlPrintGu.Controls(I), DevComponents.DotNetBar.Controls.CheckBoxX).Checked = False
                End If
            Next
        End If

    End Sub

    Private Sub cmbFontSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFontSize.SelectedIndexChanged

        '초기 App 로딩시 이벤트 강제 발생하므로 form 로드후 로직 실행되도록 체크
        If FormLoadchk = False Then
            Exit Sub
        End If

        ' Val reads the leading number of the combo text, so "10" gives 10.
        Dim intFont As Single = Val(cmbFontSize.Text)

        SpreadFontSet(intFont)

        Dim s As My.MySettings = New My.MySettings()
        s.byungsil_FontSize = intFont
        s.Save()

    End Sub

    ''' <summary>
    ''' Row height depends on the default-height input and the font size. With a height of 20 or 21
    ''' and font 9, the height is kept. With font 10 it grows by 5, so 20 becomes 25. In every other
    ''' case the font size is added, so 20 with font 12 gives 32.
    ''' </summary>
    Private Sub SpreadFontSet(FontSize As Single)

        '당일 롱 그리드 폰트 세팅
        ResultSheet.Font = New System.Drawing.Font("돋움", FontSize)
        sprShort.Font = New System.Drawing.Font("돋움", FontSize)
        sprShort3.Font = New System.Drawing.Font("돋움", FontSize)

        If (iiDefaultHeight.Value = 20 And FontSize = 9) Or (iiDefaultHeight.Value = 21 And FontSize = 9) Then
            ResultSheet.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value
            sprShort.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value
            sprShort3.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value
        ElseIf (iiDefaultHeight.Value = 20 And FontSize = 10) Or (iiDefaultHeight.Value = 21 And FontSize = 10) Then
            ResultSheet.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value + 5
            sprShort.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value + 5
            sprShort3.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value + 5
        Else
            ResultSheet.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value + FontSize
            sprShort.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value + Val(FontSize)
            sprShort3.Sheets(0).Rows.Default.Height = iiDefaultHeight.Value + Val(FontSize)
        End If
    End Sub

    Private Sub cmbColumn_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbColumn.SelectedIndexChanged

        Dim intColumn As Integer

        ' The layout is the digit at the start of the selected item: 0 builds the two-part short
        ' list, any other value builds listOfShort3 with that many columns.
        intColumn = Val(Strings.Left(cmbColumn.SelectedItem, 1))

        Dim strGaRubo As String
        Dim strTeday As String
        Dim strStation As String

        ' The first two characters of the attending selection are used as its code; a value that
        ' is not a positive number becomes "", meaning no filter.
        strGaRubo = Strings.Left(Me.cmbJinchal.Text, 2)
        If Val(strGaRubo) <= 0 Then strGaRubo = ""

        strTeday = Format(Date.Now, "yyyyMMdd") '내원일자

        strStation = ""
        Dim tabPositionChk As Integer = Me.tabList.SelectedTabIndex
        Dim chkTeStatus As Boolean = False
        ' The discharge filter applies only on the first tab; on other tabs chkTeStatus stays
        ' False.
        If tabPositionChk = 0 Then
            chkTeStatus = Me.TodayDischargeCheck.Checked
        End If

        If Val(Me.Station) > 0 Then strStation = modWonmu.stationSeek(Me.Station)

        ' The combo is disabled while the list rebuilds so another selection cannot start a second
        ' load.
        cmbColumn.Enabled = False

        ' A tabCheck of 1 uses up this one change event and resets the flag, so the list is not
        ' rebuilt.
        If tabCheck = 1 Then
            tabCheck = 0
            Exit Sub
        End If

        If intColumn = 0 Then
            listOfShort2(strTeday, chkTeStatus, strGaRubo, strStation)
            ' The single layout shows no horizontal scrollbar, while multi-column layouts always
            ' show one.
            Me.sprShort3.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        Else
            listOfShort3(strTeday, chkTeStatus, strGaRubo, strStation, intColumn)
            Me.sprShort3.HorizontalScrollBarPolicy = ScrollBarPolicy.Always
        End If

        cmbColumn.Enabled = True

    End Sub

    Private Sub cmbAlign_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAlign.SelectedIndexChanged

        Dim strGaRubo As String
        Dim strTeday As String
        Dim strStation As String

        strGaRubo = Strings.Left(Me.cmbJinchal.Text, 2)
        If Val(strGaRubo) <= 0 Then strGaRubo = "" '전체'

        strTeday = Format(Date.Now, "yyyyMMdd") '내원일자

        strStation = ""
        Dim tabPositionChk As Integer = Me.tabList.SelectedTabIndex
        Dim chkTeStatus As Boolean = False
        If tabPositionChk = 0 Then
            chkTeStatus = Me.TodayDischargeCheck.Checked
        End If

        '빈줄삭제
        Dim sht As Boolean = False
        If Me.chkBlank.Checked Then '빈줄 포함'
            sht = True
        End If

        '소팅 로딩중 정렬변경시 입력동작 방지
        Me.pnlTop.Enabled = False
        Me.tabList.Enabled = False
        listOfLong(strTeday, chkTeStatus, strGaRubo, strStation)
        ' Blank rows are hidden only after listOfLong has rebuilt the rows, because the rebuild
        ' would replace earlier changes.
        If sht = True Then blankRowHidden(True)
        Me.tabList.Enabled = True
        Me.pnlTop.Enabled = True

    End Sub

    Private Sub chkPrintLastCell_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrintLastCell.CheckedChanged

        Dim s As My.MySettings = New My.MySettings()
        ' EditValue is saved as soon as it changes, so the setting holds on the next start without
        ' a separate save.
        s.byungsil_AllPrintLastCell = chkPrintLastCell.EditValue
        s.Save()

    End Sub

    ''' <summary>
    ''' This box and chkTeTodayLong exclude each other. Checking this one unchecks the other, whose
    ''' handler then exits because this box is checked, so listLoad runs once, here.
    ''' </summary>
    Private Sub chkTe_CheckedChanged(sender As Object, e As EventArgs) Handles TodayDischargeCheck.CheckedChanged
        If _isLoaded = False Then Exit Sub
        '둘 다 선택 못하게 막음 : 30, today 되어 있는데 30 checked 된 상황 => 검색에 today 조건 적용
        If TodayDischargeCheck.Checked Then
            chkTeTodayLong.Checked = False
        End If
        ' When the other box is still checked, this box has just been cleared by that box's
        ' handler, which does the reload itself.
        If chkTeTodayLong.Checked = True Then Exit Sub

        listLoad()
    End Sub

    Private Sub chkTeToday_CheckedChanged(sender As Object, e As EventArgs) Handles chkTeToday.CheckedChanged
        If _isLoaded = False Then Exit Sub

        listLoad()
    End Sub

    Private Sub chkTeTodayLong_CheckedChanged(sender As Object, e As EventArgs) Handles chkTeTodayLong.CheckedChanged
        If _isLoaded = False Then Exit Sub
        '둘 다 선택 못하게 막음 : 30, today 되어 있는데 30 checked 된 상황 => 검색에 today 조건 적용
        If chkTeTodayLong.Checked Then
            TodayDischargeCheck.Checked = False
        End If
        If TodayDischargeCheck.Checked = True Then Exit Sub

        listLoad()
    End Sub

    Private Sub chkTeTodayShort3_CheckedChanged(sender As Object, e As EventArgs) Handles chkTeTodayShort3.CheckedChanged
        If _isLoaded = False Then Exit Sub

        listLoad()
    End Sub
End Class
