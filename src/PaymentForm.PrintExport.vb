' Prints or exports to Excel the payment form's result sheets. It also holds small form handlers,
' a totals structure and a wrapper that keeps checkbox selections in user settings. PrintSeek
' chooses a sheet and title from cmbItem's index and hides the columns whose checkboxes are
' unchecked. It then hands off to Paper_Excel_Print and afterwards makes the columns visible
' again. Paper_Excel_Print either saves straight to Excel, or sets the FarPoint PrintInfo, prints,
' and restores the font and header height. MySetting maps each Kind to one checkbox array and one
' StringCollection setting, and stores the names of the checked boxes.
Imports pelnodexModCommon
Imports pelnodexModComSpread
Imports FarPoint.Win.Spread

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' pDialog True skips the confirmation prompt and shows the print dialog instead. PrintExcel
    ''' True routes every report to an Excel save rather than paper.
    ''' </summary>
    Private Sub PrintSeek(Optional pDialog As Boolean = False, Optional PrintExcel As Boolean = False)
        Dim nSheet As Integer
        Dim msTitle As String
        Dim yStart, yEnd As String
        Dim comYuhyung As String

        msTitle = ""
        If Not pDialog Then
            ' The prompt appears only when no print dialog will follow. Cancel exits before any
            ' column visibility has been touched.
            If modCommon.Msg(IIf(PrintExcel, "엑셀저장", "출력") & "하시겠습니까?", MessageBoxButtons.OKCancel, 1, "") = DialogResult.Cancel Then Exit Sub
        End If

        '놓치면 안되는부분.(입원외래구분)
        If optIb.Checked = True Then
            ' comYuhyung prefixes every title except those of cases 3 and 5.
            comYuhyung = "입 원"
        Else
            comYuhyung = "외 래"
        End If

        ' yStart and yEnd are used only by YearGaesan in the automatic second report of case 0.
        yStart = Format(dtiSymd.Value, "yyyyMMdd")
        yEnd = Format(EndDate.Value, "yyyyMMdd")

        ' The With target is evaluated once here. Later .Columns calls keep referring to this
        ' sheet even after ActiveSheetIndex changes.
        With ResultSheet.ActiveSheet

            ' GetLastNonEmptyRow returns -1 when the active sheet has no data cells. Only the
            ' active sheet is checked, whatever sheet is printed later.
            If .GetLastNonEmptyRow(NonEmptyItemFlag.Data) = -1 Then
                modCommon.Msg("출력할 자료가 없습니다.!!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' Indexes 0 to 5 each select one report. Any other index prints nothing.
            Select Case cmbItem.SelectedIndex
                Case 0
                    ' The text of each of the 15 Chks1 boxes doubles as a column tag. Two texts
                    ' expand to grouped columns; every other text must match a column name
                    ' exactly.
                    For i As Integer = 0 To 14
                        If Chks1(i).Checked = False Then
                            Select Case Chks1(i).Text
                                Case "진료기간"
                                    .Columns("시작일자").Visible = False
                                    .Columns("종료일자").Visible = False
                                    .Columns("진료일수").Visible = False
                                Case "통장"
                                    .Columns("통장은행명").Visible = False
                                    .Columns("통장번호").Visible = False
                                    .Columns("통장예금주").Visible = False
                                Case Else
                                    .Columns(Chks1(i).Text).Visible = False
                            End Select
                        End If
                    Next

                    ' The contiguous range from NUM1 through 수납일자 is hidden on every case 0 print,
                    ' regardless of the checkboxes.
                    .Columns(.Columns("NUM1").Index, .Columns("수납일자").Index).Visible = False

                    msTitle = comYuhyung & "수 납 대 장"
                    '2020.1.16 출력 선택 추가

                    Paper_Excel_Print(ResultSheet, 0, msTitle, 2, True, 0, True, pDialog, PrintExcel, 20, 20, 10, 10)

                    ' With ChkAuto checked, sheet 1 is shown, activated, filled by YearGaesan for
                    ' the same range and printed as a second report. It is then hidden again and
                    ' sheet 0 reactivated.
                    If ChkAuto.Checked = True Then
                        ResultSheet.Sheets(1).Visible = True
                        ResultSheet.ActiveSheetIndex = 1
                        YearGaesan(yStart, yEnd, "", True)

                        msTitle = comYuhyung & "유 형 별 수 납 현 황"

                        Paper_Excel_Print(ResultSheet, 1, msTitle, 2, False, 0, True, pDialog, PrintExcel, 20, 20, 10, 10)
                        ResultSheet.Sheets(1).Visible = False
                        ResultSheet.ActiveSheetIndex = 0
                    End If

                    ' Every column is made visible again, so the hiding above affects only the
                    ' printed output.
                    .Columns(0, .ColumnCount - 1).Visible = True

                Case 1
                    ' Chks2 maps to columns with a gap. i 0 to 5 hides columns 2 to 7, and i 6 to
                    ' 10 hides columns 9 to 13, so column 8 is never hidden. For example, i=6
                    ' hides column 9.
                    For i As Integer = 0 To 10
                        If Chks2(i).Checked = False Then
                            If i < 6 Then
                                .Columns(i + 2).Visible = False
                            Else
                                .Columns(i + 3).Visible = False
                            End If
                        End If
                    Next

                    msTitle = comYuhyung & "유 형 별 수 납 현 황"

                    Paper_Excel_Print(ResultSheet, 1, msTitle, 2, True, 0, True, pDialog, PrintExcel, 20, 20, 10, 10)

                    .Columns(0, .ColumnCount - 1).Visible = True

                ' The report follows whichever sheet is active. If neither 2 nor 3 is active,
                ' nSheet keeps its default 0 and the title stays empty.
                Case 2
                    Select Case ResultSheet.ActiveSheetIndex
                        Case 2
                            msTitle = comYuhyung & " 미 수 금 대 장 ( 발 생 일 별 )"
                            nSheet = 2
                        Case 3
                            msTitle = comYuhyung & " 미 수 금 대 장 ( 수 납 일 별 )"
                            nSheet = 3
                    End Select

                    Paper_Excel_Print(ResultSheet, nSheet, msTitle, 1, True, 0, True, pDialog, PrintExcel, 20, 20, 10, 10)

                ' Sheet 4 is printed with no column hiding and with orientation 1.
                Case 3
                    msTitle = "현 미 수 금 리 스 트"
                    Paper_Excel_Print(ResultSheet, 4, msTitle, 1, False, 0, True, pDialog, PrintExcel, 20, 20, 10, 10)

                Case 4
                    ' Chks3(i) hides column i+13, so the 11 boxes cover columns 13 to 23.
                    For i As Integer = 0 To 10
                        If Chks3(i).Checked = False Then
                            .Columns(i + 13).Visible = False
                        End If
                    Next

                    ' The two option buttons decide only the title; both print sheet 5.
                    If optMisuSayu.Checked = True Then
                        msTitle = "▶ " & comYuhyung & " 미수사유별 리스트 ◀"
                    Else
                        msTitle = "▶ " & comYuhyung & " 할인사유별 리스트 ◀"
                    End If

                    Paper_Excel_Print(ResultSheet, 5, msTitle, 2, False, 0, True, pDialog, PrintExcel, 20, 20, 10, 10)
                    ' Visibility is reset on sheet 5 using the column count of the With sheet.
                    ResultSheet.Sheets(5).Columns(0, .ColumnCount - 1).Visible = True

                Case 5
                    ' Sheet 6 is printed without any column hiding.
                    msTitle = "통 장 수 납 리 스 트 "
                    Paper_Excel_Print(ResultSheet, 6, msTitle, 2, True, 0, True, pDialog, PrintExcel, 20, 20, 10, 10)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' MarginTBLR is read positionally as top, bottom, left, right. The print path needs at least
    ''' four values or indexing throws. Orientation and PrintType are passed through as integers to
    ''' PrintInfo.
    ''' </summary>
    Private Sub Paper_Excel_Print(ByVal Spr As FarPoint.Win.Spread.FpSpread, nSheet As Integer, Title As String, Orientation As Integer, UseDataMax As Boolean, PrintType As Integer, SmartPrint As Boolean, ByVal pDialog As Boolean, PrintExcel As Boolean, ParamArray MarginTBLR() As Integer)
        ' The Excel path removes spaces from the title and saves the ResultSheet field. Spr,
        ' nSheet and all page settings play no part in it.
        If PrintExcel Then
            '2020.2.11

            Title = Replace(Title, " ", "")
            modComSpread.SaveExcel(Title, ResultSheet, True)
            Exit Sub
        End If

        ' The font drops to size 8 for printing and returns to 9 afterwards. An exception in
        ' between would leave it at 8.
        Spr.Font = New Font("돋움", 8)

        ' Header row 0's height is saved, forced to 50 for the printout and restored at the end.
        Dim dHeight As Single = Spr.Sheets(nSheet).ColumnHeader.Rows(0).Height
        Spr.Sheets(nSheet).ColumnHeader.Rows(0).Height = 50

        With Spr.Sheets(nSheet).PrintInfo
            ' FarPoint header codes place the title centred at size 18, today's date on the left,
            ' the Criteria period and category centred, and the page number (/p) on the right. /n
            ' breaks lines.
            .Header = "/c/fn""바탕""/fz""18""< " & Title & " >/n" & " " & "/n" & " " &
                            "/l/fn""바탕""/fz""10""출력일자 " & Format(Date.Now, "yyyy-MM-dd") &
                            "/c/fn""바탕""/fz""10""기간 :  " & Criteria.StartYmd & " ~ " & Criteria.EndYmd & "         " & Trim(CategoryCombo.Text) &
                            "/r/fn""바탕""/fz""10""#Page :/p/n "
            .Orientation = Orientation
            .UseMax = UseDataMax
            .PrintType = PrintType

            ' The rules fit columns, allow landscape, and scale from 1.0 down to 0.3 in 0.01
            ' steps. With 1 page wide and up to 1000 tall, width is fitted but length is not. They
            ' apply only when SmartPrint is True.
            Dim smartPrintRules As New SmartPrintRulesCollection()

            smartPrintRules.Add(New BestFitColumnRule(ResetOption.None))
            smartPrintRules.Add(New LandscapeRule(ResetOption.None))
            smartPrintRules.Add(New ScaleRule(ResetOption.All, 1.0F, 0.3F, 0.01F))
            .SmartPrintRules = smartPrintRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000

            .UseSmartPrint = SmartPrint

            .Margin.Top = MarginTBLR(0)
            .Margin.Bottom = MarginTBLR(1)
            .Margin.Left = MarginTBLR(2)

            '2020.2.7 Right로 수정
            .Margin.Right = MarginTBLR(3)

            .Centering = Centering.Horizontal
            ' The print dialog appears exactly when the confirmation prompt was skipped.
            .ShowPrintDialog = pDialog
        End With

        Spr.PrintSheet(nSheet)
        ' DoEvents lets pending window messages run after PrintSheet and before the font and
        ' header height are restored.
        System.Windows.Forms.Application.DoEvents()

        Spr.Font = New Font("돋움", 9)

        Spr.Sheets(nSheet).ColumnHeader.Rows(0).Height = dHeight
    End Sub
    ''' <summary>
    ''' Enter moves focus along start date, end date, then the OK button.
    ''' </summary>
    Private Sub dtiSymd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtiSymd.KeyDown
        If e.KeyCode = Keys.Enter Then EndDate.Focus()
    End Sub
    Private Sub dtiEymd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EndDate.KeyDown
        If e.KeyCode = Keys.Enter Then cmdOK.Focus()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' The flag is set before Close, so it is already True while the closing handlers run.
        SearchCancel = True
        Me.Close()
    End Sub

    Private Sub btnBigup_Click(sender As Object, e As EventArgs) Handles btnBigup.Click
        ' A new instance is built before the search below. When an open one is found, the new one
        ' is simply never shown.
        Dim fBigup As New FrmSnSunapBigupList
        For Each mForm As Form In Application.OpenForms
            ' The match is a case-insensitive substring test on each open form's Name. The first
            ' hit is restored and brought to the front by toggling TopMost on and off.
            If InStr(mForm.Name, "FrmSnSunapBigupList", vbTextCompare) > 0 Then
                mForm.WindowState = FormWindowState.Normal
                mForm.TopMost = True
                mForm.TopMost = False
                Exit Sub
            End If
        Next

        fBigup.StartPosition = FormStartPosition.CenterParent
        fBigup.Show()
    End Sub

    Private Sub btn화면저장_Click(sender As Object, e As EventArgs) Handles btn화면저장.Click
        ' Save and clear both use the same LAYOUT_KEY, so clearing affects only what this form
        ' saved.
        modCommon.SaveLayout(Me, LAYOUT_KEY)
    End Sub

    Private Sub btn화면초기화_Click(sender As Object, e As EventArgs) Handles btn화면초기화.Click
        modCommon.ClearLayout(Me, LAYOUT_KEY)
    End Sub

    ''' <summary>
    ''' Either date picker refreshes the combo, but only while optJinchal is selected.
    ''' </summary>
    Private Sub dtiYmd_ValueChanged(sender As Object, e As EventArgs) Handles dtiSymd.ValueChanged, EndDate.ValueChanged
        If optJinchal.Checked = True Then
            JinchalComboSet()
        End If
    End Sub

    Private Sub FrmSn_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A logout entry is written only when plogAuto is positive.
        If _currentUser.plogAuto > 0 Then modCommon.LoginLogInsert_Out(CInt(_currentUser.plogAuto))
        Me.Dispose()
    End Sub

    Private Sub cmbYuhyung_DropDownClosed(sender As Object, e As EventArgs) Handles CategoryCombo.DropDownClosed
        ' The code is the first two characters of the combo text. It is passed on untrimmed, and
        ' sYuhyungComboSet trims it again.
        Dim sCode = Mid(CategoryCombo.Text, 1, 2)   '코드
        Select Case Trim(sCode)
            Case "07", "08"
                SubCategoryCombo.Visible = True
                sYuhyungComboSet(sCode)

            Case Else
                SubCategoryCombo.Visible = False
        End Select
    End Sub

    Private Sub sYuhyungComboSet(ByVal Yuhyung As String)

        Dim strSaJob As String
        ' "08" selects one label. Anything else, including "07", selects the other.
        strSaJob = If(Trim(Yuhyung) = "08", "산재", "자보")

        SubCategoryCombo.Items.Clear()
        ' The list is rebuilt from scratch with values 0, 1 and 2, where 0 means all.
        csCombo.ItemsAdd(SubCategoryCombo, "0 전체", "0")
        csCombo.ItemsAdd(SubCategoryCombo, "1 " & strSaJob & "100%", "1")
        csCombo.ItemsAdd(SubCategoryCombo, "2 " & strSaJob & "100% 제외", "2")
    End Sub

    ''' <summary>
    ''' Structure holding a patient count and 23 Double amounts. Because it is a value type,
    ''' recordJoin must be called on a variable; calling it on a copy returned by a property would
    ''' change only the copy.
    ''' </summary>
    Public Structure snTotalRecord
        Public Count As Integer
        Public CashKumak As Double
        Public CashYongKumak As Double      '금액형-겸용현금
        Public CardKumak As Double
        Public DcKumak As Double
        Public MisuKumak As Double
        Public TongJangKumak As Double
        Public HbKumak As Double
        Public SunapKumak As Double
        Public DrugKumak As Double
        Public SchongKumak As Double
        Public chongKumak As Double      '진료금액
        Public ChungKumak As Double         'NP금액
        Public boBonKumak As Double
        Public BoninKumak As Double
        Public BigupKumak As Double
        Public allKumak As Double
        Public JangKumak As Double
        Public JiwonKumak As Double '20161111 지원금액 추가
        Public PregKumak As Double '20240909 선별급여 추가
        Public BChungKumak As Double
        Public DaebulKumak As Double
        Public GongKumak As Double       '공단
        Public VatKumak As Double       '부가세

        ''' <summary>
        ''' Resets the count and every amount to zero. Call it before reusing an instance as an
        ''' accumulator, since recordJoin only adds.
        ''' </summary>
        Public Sub Initialize()
            Count = 0
            CashKumak = 0
            CashYongKumak = 0
            CardKumak = 0
            DcKumak = 0
            MisuKumak = 0
            TongJangKumak = 0
            HbKumak = 0
            SunapKumak = 0
            DrugKumak = 0
            SchongKumak = 0
            chongKumak = 0
            ChungKumak = 0
            boBonKumak = 0
            BoninKumak = 0
            BigupKumak = 0
            allKumak = 0
            JangKumak = 0
            JiwonKumak = 0
            PregKumak = 0
            BChungKumak = 0
            DaebulKumak = 0
            GongKumak = 0
            VatKumak = 0
        End Sub

        ''' <summary>
        ''' Overwrites all 24 fields positionally, in the same order as they are declared. Swapping
        ''' two Double arguments still compiles and silently stores amounts in the wrong fields.
        ''' </summary>
        Public Sub recordSetting(oCount As Integer, oCashKumak As Double, oCashYongKumak As Double, _
                                 oCardKumak As Double, oDcKumak As Double, _
                                 oMisuKumak As Double, oTongJangKumak As Double, oHbKumak As Double, _
                                 oSunapKumak As Double, oDrugKumak As Double, oSchongKumak As Double, _
                                 ochongKumak As Double, oChungKumak As Double, oboBonKumak As Double, _
                                 oBoninKumak As Double, oBigupKumak As Double, oallKumak As Double, _
                                 oJangKumak As Double, oJiwonKumak As Double, _
                                 oPregKumak As Double, _
                                 oBChungKumak As Double, oDaebulKumak As Double, _
                                 oGongKumak As Double, oVatKumak As Double)

            '환자수
            Count = oCount

            '다음 금액은 수납금액.
            CashKumak = oCashKumak
            CashYongKumak = oCashYongKumak
            CardKumak = oCardKumak

            '할인금액
            DcKumak = oDcKumak

            '미수금액.
            MisuKumak = oMisuKumak

            'TongJangKumak
            TongJangKumak = oTongJangKumak
            HbKumak = oHbKumak

            SunapKumak = oSunapKumak  '수납금액
            DrugKumak = oDrugKumak    '약제금
            SchongKumak = oSchongKumak  '수진자부담금

            '다음 금액은 진료금액.
            chongKumak = ochongKumak
            ChungKumak = oChungKumak

            '다음 금액은 보험금
            boBonKumak = oboBonKumak
            BoninKumak = oBoninKumak
            BigupKumak = oBigupKumak

            allKumak = oallKumak '전체금액

            JangKumak = oJangKumak '본부금액
            JiwonKumak = oJiwonKumak '지원금액
            PregKumak = oPregKumak
            BChungKumak = oBChungKumak 'BChungKumak
            DaebulKumak = oDaebulKumak '대불금액
            GongKumak = oGongKumak '공단금액
            VatKumak = oVatKumak  '부가세
        End Sub

        ''' <summary>
        ''' Adds each field of osntR to the matching field here. For example, Count 3 joined with
        ''' Count 2 gives 5, and CardKumak 10000 plus 2500 gives 12500.
        ''' </summary>
        Public Sub recordJoin(osntR As snTotalRecord)
            Count += osntR.Count
            CashKumak += osntR.CashKumak
            CashYongKumak += osntR.CashYongKumak
            CardKumak += osntR.CardKumak
            DcKumak += osntR.DcKumak
            MisuKumak += osntR.MisuKumak
            TongJangKumak += osntR.TongJangKumak
            HbKumak += osntR.HbKumak

            SunapKumak += osntR.SunapKumak
            DrugKumak += osntR.DrugKumak
            SchongKumak += osntR.SchongKumak

            chongKumak += osntR.chongKumak
            ChungKumak += osntR.ChungKumak

            boBonKumak += osntR.boBonKumak
            BoninKumak += osntR.BoninKumak
            BigupKumak += osntR.BigupKumak

            allKumak += osntR.allKumak

            JangKumak += osntR.JangKumak
            JiwonKumak += osntR.JiwonKumak
            PregKumak += osntR.PregKumak
            BChungKumak += osntR.BChungKumak
            DaebulKumak += osntR.DaebulKumak    '대불금액
            GongKumak += osntR.GongKumak     '공단금액
            VatKumak += osntR.VatKumak
        End Sub

    End Structure

    ''' <summary>
    ''' Wraps three StringCollection settings, one for each Kind. The enum starts at 1, so 0 or any
    ''' unlisted value falls to Case Else, meaning sn_printSet1 and Chks1.
    ''' </summary>
    Public Class MySetting
        Public Enum Kind
            수납대장 = 1
            유형
            사유
        End Enum

        Private ReadOnly frmSn As PaymentForm

        Private ReadOnly mySet As My.MySettings

        ''' <summary>
        ''' Default indexed property, so Me(kind) reads or writes the setting chosen by kind. Each
        ''' write saves the settings immediately.
        ''' </summary>
        Default Public Property Collection(kind As Kind) As Collections.Specialized.StringCollection
            Get
                Select Case kind
                    Case Kind.유형
                        Return mySet.sn_printSet2
                    Case Kind.사유
                        Return mySet.sn_printSet3
                    Case Else
                        Return mySet.sn_printSet1
                End Select
            End Get
            Set(value As Collections.Specialized.StringCollection)
                Select Case kind
                    Case Kind.유형
                        mySet.sn_printSet2 = value
                    Case Kind.사유
                        mySet.sn_printSet3 = value
                    Case Else
                        mySet.sn_printSet1 = value
                End Select
                mySet.Save()
            End Set
        End Property

        Public Sub New(frmSn As PaymentForm)
            ' A separate MySettings instance is created here, and its Save call persists the
            ' values it holds.
            mySet = New My.MySettings

            Me.frmSn = frmSn
        End Sub

        Public Sub Load(kind As Kind)
            Dim Collection = Me(kind)
            ' Nothing means nothing has been saved yet, so the checkboxes keep their current
            ' states.
            If Collection Is Nothing Then Return

            For Each checkBox In GetCheckBoxChecked(kind)
                ' Each box is checked exactly when its Name is stored. Stored names with no
                ' matching box are ignored.
                checkBox.Checked = Collection.Contains(checkBox.Name)
            Next
        End Sub

        Public Sub Save(kind As Kind)
            ' When no box is checked, an empty collection is saved rather than Nothing. Load then
            ' unchecks every box.
            Dim item As New Collections.Specialized.StringCollection
            For Each checkBox In GetCheckBoxChecked(kind)
                If checkBox.Checked Then
                    item.Add(checkBox.Name)
                End If
            Next
            Me(kind) = item
        End Sub

        ''' <summary>
        ''' Returns the full checkbox array for the kind, whatever the boxes' states. Load and Save
        ''' walk every box in it.
        ''' </summary>
        Private Function GetCheckBoxChecked(kind As Kind) As DevComponents.DotNetBar.Controls.CheckBoxX()
            Select Case kind
                Case Kind.유형
                    Return frmSn.Chks2
                Case Kind.사유
                    Return frmSn.Chks3
                Case Else
                    Return frmSn.Chks1
            End Select
        End Function
    End Class

End Class
