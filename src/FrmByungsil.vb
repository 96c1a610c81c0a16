' Runs a room status board form built on FarPoint spreads. The constructor wires two click-opened
' flyouts to the settings and column panels and restores saved control sizes, row height, font
' size and print colour. Load writes a login log record whose id FormClosed later uses to write
' the logout, and Shown then fills the list. The remaining helpers hide blank rows and renumber
' the visible ones, find cells by text prefix with wrap-around, read the record kept in a row's
' tag, and count days between two yyyymmdd strings.
Imports pelnodexControls.clsComFunc.strComboCls
Imports pelnodexModCommon
Imports pelnodexModCommon.DB_PubClass
Imports pelnodexModComSpread
Imports welvaVik.modTypeSet
Imports DevComponents.Editors
Imports DevExpress.XtraEditors
Imports FarPoint.Win
Imports FarPoint.Win.Spread

Partial Public Class FrmByungsil
    Inherits DevComponents.DotNetBar.OfficeForm

    'Windows Form 디자이너에 필요합니다.

    Private WithEvents FlyOutSetting As DevComponents.DotNetBar.Controls.Flyout
    Private WithEvents FlyOutDisplay As DevComponents.DotNetBar.Controls.Flyout

    ''' <summary>
    ''' Set to True at the end of the Load handler, after the login log record is written; the shown
    ''' code never resets it.
    ''' </summary>
    Dim FormLoadchk As Boolean = False

    ''' <summary>
    ''' Returns the first two characters of the ward combo text, or an empty string when those
    ''' characters do not form a positive number. For example, "03 ward" gives "03", while text
    ''' starting with letters gives "" because Val returns 0.
    ''' </summary>
    Private ReadOnly Property Station As String
        Get
            Dim strWard As String = Strings.Left(cmbWard.Text, 2)
            If Val(strWard) <= 0 Then strWard = ""
            Return strWard
        End Get
    End Property

    ''' <summary>
    ''' A logout record is written only when Load obtained a positive log id.
    ''' </summary>
    Private Sub FrmByungsil_FormClosed(sender As Object, e As Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '.저장시
        If CurrentUser.plogAuto > 0 Then modCommon.LoginLogInsert_Out(CurrentUser.plogAuto)

        Me.Dispose()
    End Sub

    Public Sub New()
        '이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        '이 호출 뒤에 InitializeComponent()에 초기화를 추가하십시오.
        FlyOutSetting = New DevComponents.DotNetBar.Controls.Flyout(components)
        ' Both flyouts are created in the components container, so they are disposed together with
        ' the form.
        FlyOutDisplay = New DevComponents.DotNetBar.Controls.Flyout(components)

        FlyOutSetting.DisplayMode = DevComponents.DotNetBar.Controls.eFlyoutDisplayMode.MouseClick
        FlyOutDisplay.DisplayMode = DevComponents.DotNetBar.Controls.eFlyoutDisplayMode.MouseClick
        FlyOutSetting.PointerSide = DevComponents.DotNetBar.Controls.ePointerSide.Top
        FlyOutDisplay.PointerSide = DevComponents.DotNetBar.Controls.ePointerSide.Top

        SpreadSetCursor(Me)

        FlyOutSetting.Content = pnlSetting
        FlyOutSetting.TargetControl = btnSetting

        FlyOutDisplay.Content = pnlColSetting
        FlyOutDisplay.TargetControl = btnColSetting

        Dim msDefault As New My.MySettings
        ' The saved control sizes are applied before the other saved values are read.
        ControlsSize_Load(Me, msDefault.byungsil_ControlsSize)
        iiDefaultHeight.Value = msDefault.byungsil_sprDefaultHeight
        chkPrintLastCell.EditValue = msDefault.byungsil_AllPrintLastCell

        ' A stored value of 0 selects black printing, and any other value selects colour.
        If SettingsInt.병실현황판_출력색상 = 0 Then
            chkPrintBlack.Checked = True
        Else
            chkPrintColor.Checked = True
        End If

        ResultSheet.Sheets(0).Rows.Default.Height = msDefault.byungsil_sprDefaultHeight
        cmbFontSize.Items.AddRange(New Object() {9, 10, 11, 12, 13, 14})
        cmbFontSize.Text = msDefault.byungsil_FontSize
        Call SpreadFontSet(cmbFontSize.Text)
        Call MakeChkPrintGu()
        cmbColumn.Enabled = False

        ' A single preview handler is shared by all three spreads.
        For Each row In {ResultSheet, sprShort, sprShort3}
            AddHandler row.PrintPreviewShowing, AddressOf Spread_PrintPreviewShowing '출력미리보기
        Next

        With cmbAlign
            .Items.Add("")
            .Items.Add("상단")
            .Items.Add("가운데")
            .Items.Add("하단")
        End With
    End Sub

    Private Sub Spread_PrintPreviewShowing(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.PrintPreviewShowingEventArgs)
        e.PreviewDialog.Height = 900
        e.PreviewDialog.Width = 900
        ' The window is maximized after the size is set, so it opens maximized.
        e.PreviewDialog.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub btnSizeSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSizeSave.Click
        Dim iH As Integer
        Dim msDefault As New My.MySettings

        With Me
            '컨트롤 사이즈
            ControlsSize_MakeCollection(Me, msDefault.byungsil_ControlsSize)
        End With

        iH = iiDefaultHeight.Value

        ' Clamps the saved height to the range 20 to 300. For example, 15 is saved as 20 and 500
        ' as 300. The spinner still shows the value that was entered.
        Select Case iH
            Case Is < 20
                iH = 20
            Case Is > 300
                iH = 300
        End Select

        '글자 크기 저장
        With msDefault
            .byungsil_FontSize = cmbFontSize.Text
            .byungsil_sprDefaultHeight = iH
            .Save()
        End With


        If chkPrintBlack.Checked Then
            SettingsInt.병실현황판_출력색상 = 0
        Else
            SettingsInt.병실현황판_출력색상 = 1
        End If

        Msg("화면설정을 저장 하였습니다.", MessageBoxButtons.OK, modCommon.MsgType.Information, "")

        FlyOutSetting.Close()
    End Sub

    Private Sub btnSizeClear_Click(sender As System.Object, e As System.EventArgs) Handles btnSizeClear.Click
        Dim msDefault As New My.MySettings

        ' Only the control sizes and the row height are reset here. Font size and print colour
        ' keep their saved values, and nothing is re-applied to the open form.
        msDefault.byungsil_ControlsSize = Nothing
        msDefault.byungsil_sprDefaultHeight = 20
        msDefault.Save()

        Msg("화면설정을 초기화 하였습니다. 재실행시 적용됩니다.", MessageBoxButtons.OK, modCommon.MsgType.Information, "")

        FlyOutSetting.Close()
    End Sub

    Private Sub FrmByungsil_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        tabList.SelectedTabIndex = 0
        ' The returned id is kept so FormClosed can write the matching logout.
        CurrentUser.plogAuto = modCommon.LoginLogInsert(CurrentUser, "병실현황판")
        FormLoadchk = True
    End Sub
    Private Sub FrmByungsil_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' listLoad runs on Shown rather than Load, so the form is already visible while the list
        ' fills.
        Call listLoad()
    End Sub


    '해당 빈줄 숨김
    Private Sub blankRowHidden(nBlank As Boolean)
        ' j holds the next header number and starts at 1.
        Dim i As Integer, j As Integer = 1

        With ResultSheet.ActiveSheet
            ' Only rows up to the last data row are checked, and a row counts as blank when column
            ' 4 is empty. Rows that have text in column 4 are never shown or hidden by this
            ' method.
            For i = 0 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                If Trim(.Cells(i, 4).Value) = "" Then
                    If nBlank = True Then
                        .Rows(i).Visible = False
                    Else
                        .Rows(i).Visible = True
                    End If
                End If
            Next

            ' Visible rows are numbered 1, 2, 3 and so on down the whole sheet, while hidden rows
            ' keep their old labels.
            For i = 0 To .RowCount - 1
                If .Rows(i).Visible = True Then
                    .RowHeader.Rows(i).Label = j
                    j = j + 1
                End If
            Next i
        End With
    End Sub

    '*****************************************************************************************************************************
    Private Function GetIbwonRecordByRow() As ibwonRecord
        With ResultSheet.ActiveSheet
            '   tag에 Info 대입
            Dim oData = .Cells(.ActiveRowIndex, 0).Tag
            If oData Is Nothing Then Return Nothing
            Return DirectCast(oData, ibwonRecord)
        End With
    End Function

    Public Function FirstSetting(ByVal progName As String) As Boolean

        ' UserCheck runs only when PassYn is set. The method then marks the form as loaded, sets
        ' up the spreads and always returns True.
        If modCommon.WSREC.PassYn = True Then Call UserCheck()
        _isLoaded = True
        Call spreadSetting()
        Return True
    End Function

    Private Sub FocusMove(ByVal Col As Integer, ByVal Code As String)
        Dim fgYn As Integer
        Dim i As Integer
        Dim i1 As Integer

        With ResultSheet.ActiveSheet
            fgYn = 0
            ' The search starts on the row after the active one and wraps to row 0 when the active
            ' row is the last row.
            i1 = .ActiveRowIndex + 1
            If i1 = .RowCount Then i1 = 0

            ' The search makes at most two passes: from i1 to the last data row, then again from
            ' row 0. For example, code "Kim" matches "Kimberly" through the Like pattern "Kim*".
            ' When nothing matches, the selection is left unchanged.
            Do While True
                For i = i1 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                    If .Cells(i, Col).Value Like Trim(Code) & "*" Then
                        .OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                        ResultSheet.ShowCell(0, 0, i, Col, VerticalPosition.Top, HorizontalPosition.Left)
                        ResultSheet.SetViewportTopRow(0, i)
                        .SetActiveCell(i, Col)
                        ResultSheet.Focus()
                        fgYn = 1
                        Exit Sub
                    End If
                Next
                If fgYn <> 0 Then Exit Do
                fgYn = 1
                i1 = 0
            Loop
        End With
    End Sub

    Private Sub FocusMove2(ByVal activeSpr As Integer, ByVal Code As String)
        Dim fgYn As Integer
        Dim i As Integer, j As Integer
        Dim i1 As Integer, ii As Integer

        ' Only sheet 3 is searched. Values 1 and 2 return at once, and any other value does
        ' nothing.
        Select Case activeSpr
            Case 1, 2
                Exit Sub
            Case 3
                With sprShort3.Sheets(0)
                    fgYn = 0
                    i1 = .ActiveRowIndex
                    ' The search starts on the column after the active one. Passing the last data
                    ' column moves it to column 0 of the next row.
                    ii = .ActiveColumnIndex + 1
                    If ii > .GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then
                        ii = 0
                        i1 = i1 + 1
                    End If

                    If i1 = .RowCount Then i1 = 0

                    Do While True
                        For i = i1 To .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
                            For j = ii To .GetLastNonEmptyColumn(NonEmptyItemFlag.Data)
                                If .Cells(i, j).Value Like Trim(Code) & "*" Then
                                    .OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                                    sprShort3.ShowCell(0, 0, i, j, VerticalPosition.Top, HorizontalPosition.Left)
                                    sprShort3.SetViewportTopRow(0, i)
                                    .SetActiveCell(i, j)
                                    sprShort3.Focus()
                                    fgYn = 1
                                    Exit Sub
                                Else
                                    ' Once a row's last data column has been checked, the column
                                    ' resets to 0, so every later row is scanned from its first
                                    ' column.
                                    If j = .GetLastNonEmptyColumn(NonEmptyItemFlag.Data) Then
                                        ii = 0
                                    End If
                                End If
                            Next j
                        Next
                        If fgYn <> 0 Then Exit Do
                        fgYn = 1
                        i1 = 0
                        ii = 0
                    Loop
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Returns the inclusive day count from Ibymd to Ymd, both given as yyyymmdd. For example, an
    ''' admission on the day before Ymd yields 1 + 1 = 2.
    ''' </summary>
    Private Function HDGaesan(ByVal Ibymd As String, ByVal Ymd As String) As Integer
        If IsDate(Format(myVal(Ibymd), "0000-00-00")) = False Then
            HDGaesan = 0
        ElseIf Trim(Ibymd) > Trim(Ymd) Then
            HDGaesan = 0
        ElseIf Trim(Ibymd) < "19800101" Then
            HDGaesan = 0
        Else
            HDGaesan = DateDiff("d", Format(myVal(Ibymd), "0000-00-00"), Format(myVal(Ymd), "0000-00-00")) + 1
        End If
    End Function

End Class
