' Sets up the admission form's controls when it loads and handles the smaller events around them.
' The load handler fills each code combo with "code name" items, reads WSREC setup flags to add
' entries or enable controls, and hooks ItemSheet events so SpreadSearch runs again when the sheet
' layout changes. The ward button copies the chart and admission date into the shared ItInfo, then
' calls bsLoad, which reads the stored room code and Jinchal back from table it, before
' JinchalQuery runs. Enter keys on the combos move focus along a fixed chain of fields.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread.CellType
Imports ClosedXML.Excel
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports FarPoint.Win.Spread
Imports ConvenientLib
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModels
Imports pelnodexModels.CommonData.전산망보고작업
Imports pelnodexModels.withDefault.민원서류작업
Imports CommonLib
Imports DevExpress.Emf
Imports DevExpress.CodeParser
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.Design
Imports DevExpress.Utils
Imports pelnodexModels.appData

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    '-------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------

    Private Sub SpreadSearch()
        ' The four header text boxes are tied to ItemSheet columns 0 to 3, in that order.
        SprHeader_Ctrl(ItemSheet, 0, txtSchart)
        SprHeader_Ctrl(ItemSheet, 1, txtSname)
        SprHeader_Ctrl(ItemSheet, 2, txtSibymd)
        SprHeader_Ctrl(ItemSheet, 3, txtSteymd)
    End Sub

    Private Sub frmChungit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SpreadSetCursor(Me)

        '그리드 상단 체크
        SpreadSearch()

        ' Resizing, horizontal scrolling and column width changes all call SpreadSearch again, so
        ' SprHeader_Ctrl is always called with the sheet's current layout.
        AddHandler ItemSheet.Resize, AddressOf SpreadSearch
        AddHandler ItemSheet.LeftChange, Sub() SpreadSearch()
        AddHandler ItemSheet.ColumnWidthChanged, Sub() SpreadSearch()

        GongSangAdd()
        SisulAdd()

        ComboJinchalSet(Format(Date.Now, "yyyyMMdd"), JinCombo)

        CommonLib.AddComboEdit(EComboEdit.입퇴원등록_결과, cmbResult)

        ' Each item starts with a code, then a name. Other handlers parse that code with Left (one
        ' character for cmbDayIndex, two for JinCombo), so changing the item texts also changes
        ' the values read.
        With cmbIbYuhyung.Items
            .Clear()
            .Add("1 자의입원")
            .Add("2 보호의무자에의한입원")
            .Add("3 시장,군수,구청장에 의한 입원")
            .Add("4 응급입원") ' '//해당 환자 또는 다른 사람의 건강을 해칠 위험이 있어 20171015 확인
            .Add("9 기타")
        End With

        With cmbIbYuhyung2.Items
            .Clear()
            .Add("11 자의입원")
            .Add("12 동의입원")
            .Add("21 보호입원")
            .Add("22 응급입원")
            .Add("23 행정입원")
        End With

        With cmbTeYuhyung.Items '//퇴원유형
            .Clear()
            .Add("1 자의퇴원")  '//보호의무자의 동의를 받아 정신과전문의의 책임하에 퇴원시킬 수 있다는 의사의 판단이 있을 때
            .Add("2 보호의무자에의한퇴원")        '//정신건강의학과 전문의의 의사의 판단에 증상이 호전됨.
            .Add("3 정신보건심의회의 퇴원명령")    '//심의회가 퇴원을 명령한 때
            .Add("9 기타")
        End With

        With cmbAfterPlace.Items '//퇴원후 장소
            .Clear()
            .Add("1 자가")
            .Add("2 사회복지시설")
            .Add("9 기타")
        End With

        With cmbChojae.Items '//초재진
            .Clear()
            .Add("1 초     진")
            .Add("2 재     진")
            .Add("3 심야초진")
            .Add("4 심야재진")
            .Add("5 가산초진")
            .Add("6 가산재진")
            .Add("7 무료진찰")
        End With

        With cmbDo.Items '//도
            .Clear()
            .Add("1 경  유")
            .Add("2 후  송")
            .Add("3 기  타")
            ' The default is index 2, "3 기  타". Indexes are zero-based.
            cmbDo.SelectedIndex = 2
        End With

        With cmbIB.Items
            .Clear()
            .Add("1 응급실")
            .Add("2 외  래")
            ' The default is index 1, "2 외  래".
            cmbIB.SelectedIndex = 1
        End With

        With cmbSjGubun.Items
            .Clear()
            .Add("0 없음")
            .Add("1 특진")
            .Add("2 정밀진단")
            .Add("3 진폐")
            .Add("4 병행진료")
            .Add("5 신체감정")
            .Add("6 1차진폐검진")
            .Add("7 2차진폐검진")
        End With

        With InsuranceTypeCombo.Items
            .Clear()
            .Add("00 전         체")
            .Add("04 보         험")
            .Add("05 의 료 급 여")
            .Add("06 일         반")
            .Add("07 자         보")
            .Add("08 산         재")
            .Add("09 보험 100%")
            InsuranceTypeCombo.SelectedIndex = 0
        End With

        With cmbSangGubun.Items
            .Clear()
            .Add("0 상한제적용")
            ' The "9" entry exists only when Setup242 is "P", compared without regard to case.
            ' Otherwise the list has just the one entry.
            If UCase(WSREC.Setup242) = "P" Then
                .Add("9 상한제미적용")
            End If
        End With

        With cmbDayIndex.Items
            .Clear()
            .Add("0 해당없음")
            .Add("1 주단위")
            .Add("2 격주단위")
            .Add("3 월단위")
        End With

        With cmbIndex.Items
            .Clear()
            .Add("0 일반입원")
            .Add("1 정신과정액입원")
            .Add("2 정신과정액낮병동입원")
            .Add("3 낮병동입원")
            .Add("4 DRG입원")
        End With

        With cmbEtc.Items
            .Clear()
            .Add("0 해당사항없음")
            ' When Setup122 is "Y", the two 보훈 items come before "O 분만", which moves it from index
            ' 1 to index 3. Read the leading code, not the position.
            If UCase(WSREC.Setup122) = "Y" Then
                .Add("5 보훈일반질환")
                .Add("6 보훈감면X")
            End If
            .Add("O 분만")
        End With

        With cmbIbIndex.Items
            .Clear()
            .Add("0 일반입원")
            .Add("1 재입원(근일퇴원)")
            .Add("2 유형변경입원")
        End With

        With cmbTeIndex.Items
            .Clear()
            .Add("0 일반퇴원")
            .Add("1 유형변경퇴원")
        End With

        Ibymd("")

        YmdPicker.Value = Format(Now(), "yyyy-MM-dd")

        ' Setup104 is checked first. Setup238 only matters when Setup104 is not "Y", and in that
        ' case it also changes the check box caption.
        If UCase(WSREC.Setup104) = "Y" Then
            LtcDrgCheck.Enabled = True
        Else
            If UCase(WSREC.Setup238) = "Y" Then
                LtcDrgCheck.Enabled = True
                LtcDrgCheck.Text = "완화의료병동"
            Else
                LtcDrgCheck.Enabled = False
            End If
        End If

        ' The two checks are separate: a part-9 user gets chkEnd enabled even when Setup153 has
        ' left it hidden.
        If UCase(WSREC.Setup153) = "Y" Then
            chkEnd.Visible = True
        End If
        If CurrentUser.Part = "9" Then chkEnd.Enabled = True

        sTab.SelectedTabIndex = 0
        ' The sheet-change handler is called directly with Nothing arguments so that its logic
        ' runs once for tab 0, which no real event would trigger.
        sprIt_ActiveSheetChanged(Nothing, Nothing)
        ItemSheet.ActiveSheet.SetActiveCell(0, 0)

    End Sub

    ''' <summary>
    ''' Returns the stored room code through bsCode and replaces ItInfo.Jinchal with the stored
    ''' value. Both come from the first matching row only. If the query throws, or no row matches,
    ''' bsCode keeps the value the caller passed in.
    ''' </summary>
    Public Sub bsLoad(ByRef bsCode As String)
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        Try
            sql = " SELECT it_bscode, it_jinchal FROM it "
            ' The chart filter and the admission date both come from ItInfo, so they describe the
            ' same stay.
            sql = sql & " WHERE it_chart = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ItInfo.Chart & "") & "' "
            sql = sql & " AND it_ibymd = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ItInfo.Ibymd & "") & "' "

            ' Appending "" turns a Nothing field into an empty string before EscapeString, so the
            ' query always gets a string.
            dt = My_SELECT(myCon, sql, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(sql)
            Return
        End Try
        If dt.Rows.Count > 0 Then
            bsCode = dt.Rows(0)("it_bscode") & ""
            ItInfo.Jinchal = dt.Rows(0)("it_jinchal") & ""
        End If
        dt.Dispose()
        dt = Nothing
    End Sub

    Private Sub cmbGroup_DropDown(sender As Object, e As EventArgs) Handles cmbGroup.DropDown
        GroupLoad()
    End Sub

    ''' <summary>
    ''' Rebuilt on every drop-down, so the list always shows the table as it is at that moment.
    ''' </summary>
    Private Sub GroupLoad()
        Dim dt As DataTable = Nothing
        Dim sql As String = ""
        ' The DataSource is cleared first because WinForms does not allow Items to be changed
        ' while a combo is bound.
        cmbGroup.DataSource = Nothing
        cmbGroup.Items.Clear()

        Try
            ' The comparisons are between strings. A code such as '4812' passes both bounds and
            ' gives igroup "12". '4800' and '4900' themselves are excluded.
            sql = " SELECT MID(kt_code, 3, 2) AS igroup, kt_myung FROM kt "
            sql = sql & " WHERE kt_code > '4800' "
            sql = sql & " AND kt_code < '4900' "
            sql = sql & " ORDER BY kt_code ASC "

            dt = My_SELECT(myCon, sql, WSREC.DBDir)

        Catch ex As Exception
            ErrLog2(sql)
            Return
        End Try

        ' With no rows the combo stays unbound and empty.
        If dt.Rows.Count > 0 Then
            cmbGroup.DataSource = dt
        End If

        dt.Dispose()
        dt = Nothing
    End Sub

    Private Sub cmbTermIndex_DropDown(sender As Object, e As EventArgs) Handles cmbTermIndex.DropDown
        ' Only the first character of the day-index text is used. For example, "2 격주단위" gives "2",
        ' and TermIndexComboSet then fills 15 day entries. "0 해당없음" or an empty text just clears
        ' the list.
        Dim stmp As String = Microsoft.VisualBasic.Left(cmbDayIndex.Text, 1)
        Select Case Trim(stmp)
            Case "1", "2", "3"
                TermIndexComboSet(stmp)
            Case Else
                cmbTermIndex.Items.Clear()
        End Select
    End Sub

    ''' <summary>
    ''' Builds the term list for a day index: "1" gives seven weekdays coded 01 to 07, starting with
    ''' Sunday. "2" gives days 01 to 15, and "3" gives days 01 to 31. Any other value leaves the
    ''' list empty.
    ''' </summary>
    Private Sub TermIndexComboSet(ByVal dayIndex As String)
        Dim id As Long
        Dim stmp As String

        With cmbTermIndex
            ' The current text is saved before Items.Clear and put back afterwards, so rebuilding
            ' the list on each drop-down does not lose what was typed or chosen.
            stmp = .Text
            .Items.Clear()

            Select Case Trim(dayIndex)
                Case "1"
                    .Items.Add("01 일요일")
                    .Items.Add("02 월요일")
                    .Items.Add("03 화요일")
                    .Items.Add("04 수요일")
                    .Items.Add("05 목요일")
                    .Items.Add("06 금요일")
                    .Items.Add("07 토요일")
                Case "2"
                    For id = 1 To 15
                        ' Format pads the number, so id 5 becomes "05 일".
                        .Items.Add(Format(Val(id), "00") & " 일")
                    Next
                Case "3"
                    For id = 1 To 31
                        .Items.Add(Format(Val(id), "00") & " 일")
                    Next
            End Select

            .Text = stmp
        End With
    End Sub

    Private Sub cmbYuhyung_Click() Handles InsuranceTypeCombo.SelectionChangeCommitted
        Dim sheetIdx As Integer = ItemSheet.ActiveSheetIndex
        ' Reloads the active sheet with an empty date argument. The date handler passes the picked
        ' date in the same position.
        Listgo("", "", sheetIdx, "")
    End Sub

    Private Sub btnEtc_Click(sender As Object, e As EventArgs) Handles btnEtc.Click
        With grpEtc
            If Not .Visible Then
                ' The group opens at a fixed form position, and a second click hides it again.
                .Location = New Point(748, 83)
                .Visible = True
                dtpWFirstYmd.Focus()
            Else
                .Visible = False
            End If
        End With
    End Sub

    Private Sub mnuYongsu_Click(ByVal Index As Integer)
        Dim row As Integer = sprSunap.ActiveSheet.ActiveRowIndex

        ' Only index 1 does anything. It prints a receipt for the sprSunap row that is active when
        ' the menu is used.
        Select Case Index
            Case 1
                yongsuPrint(row)
            Case Else
        End Select
    End Sub

    Private Sub 영수증_Click(sender As Object, e As EventArgs) Handles 영수증.Click
        mnuYongsu_Click(1)
    End Sub

    ''' <summary>
    ''' Hides the active line as the Delete key does in column 0; itSave deletes hidden lines.
    ''' </summary>
    Private Sub 줄삭제_Click(sender As Object, e As EventArgs) Handles 줄삭제.Click
        sprChung.ActiveSheet.Rows(sprChung.ActiveSheet.ActiveRowIndex).Visible = False
    End Sub

    Private Sub dtpYmd_TextChanged(sender As Object, e As EventArgs) Handles YmdPicker.TextChanged
        ' The picker value is passed to Listgo as yyyyMMdd, matching the format used for dates
        ' elsewhere in the form.
        Dim stmp As String = Format(YmdPicker.Value, "yyyyMMdd")
        Dim sheetIdx As Integer = ItemSheet.ActiveSheetIndex
        Listgo("", "", sheetIdx, stmp)
    End Sub

    Private Sub cmbGongsang_GotFocus(sender As Object, e As EventArgs) Handles cmbGongsang.GotFocus
        ' The code legend appears only while the combo has focus and is cleared when focus leaves.
        lblInfo.Text = "ⓞ 무 ① 공상진료 ⑧ 6.25참전및 예비역장군 ⑨ 군인및공무원 C 차상위1종(희귀질환) E 차상위2종(만성질환,18세미만) F 차상위2종장애인(만성질환,18세미만) H 희귀난치성질환 지원대상자"
    End Sub

    Private Sub cmbGongsang_LostFocus(sender As Object, e As EventArgs) Handles cmbGongsang.LostFocus
        lblInfo.Text = ""
    End Sub

    Private Sub cmbIbYuhyung_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbIbYuhyung.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                txtCha.Focus()
            Case Else
        End Select
    End Sub

    Private Sub btnBs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBs.Click, btnBsh.Click

        Dim outTas As String = ""
        Dim outTok As String = ""

        ItInfo.Chart = Trim(txtChart.Text)
        ItInfo.Ibymd = Format(dtpIbYmd.Value, "yyyyMMdd")

        ' Three checks: the chart must be numeric and exactly 8 characters long, and the admission
        ' date must still pass IsDate once its eight digits are rewritten as 0000-00-00.
        If IsNumeric(ItInfo.Chart) And Len(ItInfo.Chart) = 8 And IsDate(Format(Val(ItInfo.Ibymd), "0000-00-00")) Then
            ItInfo.Jinchal = Microsoft.VisualBasic.Left(JinCombo.Text, 2)
            ' Builds the room number from three zero-padded parts, 3, 4 and 2 characters long. For
            ' example, boxes "1", "23" and "4" give "001002304".
            ItInfo.Byungsil = Format(Val(txtLBs.Text), "000") & Format(Val(txtMBs.Text), "0000") & Format(Val(txtSBs.Text), "00")

            Dim s As String = Format(Date.Now, "yyyyMMdd")
            Dim sLog As String = "진료실변경," & ItInfo.Chart & "," & ItInfo.Ibymd & ", " & outTas & "," & ItInfo.Jinchal & "," & ItInfo.Byungsil & "," & s & "," & CurrentUser.ID
            ' bsLoad runs before JinchalQuery, so the query sees ItInfo.Jinchal as bsLoad left it:
            ' the stored value when a row exists, otherwise the value from JinCombo.
            bsLoad(outTok)

            JinchalQuery()

            ' Splits the returned code back into the same 3-4-2 layout. When bsLoad found no row,
            ' outTok is still empty and all three boxes are cleared.
            txtLBs.Text = Microsoft.VisualBasic.Left(outTok, 3)
            txtMBs.Text = Mid(outTok, 4, 4)
            txtSBs.Text = Mid(outTok, 8, 2)

        End If

    End Sub

    Private Sub cmdSik1_Click(sender As Object, e As EventArgs) Handles cmdSik1.Click
        Dim outTas As String = ""

        ' Loads clsSeek from cspSeek.dll at run time and searches with the fixed arguments "항목코드"
        ' and "0290".
        DllReflection("cspSeek.dll", "clsSeek").YsSearch(WSREC, myCon, "항목코드", "0290", outTas)

        ' An empty outTas means nothing was chosen, so the text box and focus are left as they
        ' were.
        If outTas <> "" Then
            txtSik1.Text = outTas
            txtDrg.Focus()
        End If

        outTas = ""
    End Sub

    ''' <summary>
    ''' Enter moves focus from cmbChojae to cmbDo, then cmbIB, then cmbIbYuhyung, then txtCha.
    ''' </summary>
    Private Sub cmbChojae_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbChojae.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                cmbDo.Focus()
            Case Else
        End Select
    End Sub

    Private Sub cmbDo_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbDo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                cmbIB.Focus()
            Case Else
        End Select
    End Sub

    Private Sub cmbIB_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbIB.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                cmbIbYuhyung.Focus()
            Case Else
        End Select
    End Sub

    Private Sub cmbJin_KeyDown(sender As Object, e As KeyEventArgs) Handles JinCombo.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' The department lookup runs before focus moves on, so the cell is filled as soon
                ' as the department is confirmed.
                KwamokChk()
                txtPiboname.Focus()
            Case Else
        End Select
    End Sub

    Private Sub KwamokChk()
        '진료과 > 진단명
        Dim tmpJin As String
        Dim tmpKwamok As String = ""
        Dim tmpKwamokHname As String = ""
        Dim objCombo As New ComboBoxCellType

        ' The department code is the first two characters of JinCombo. A blank value or "00" skips
        ' the lookup and leaves the cell unchanged.
        tmpJin = Microsoft.VisualBasic.Left(JinCombo.Text, 2)

        With sprChung.ActiveSheet
            If Trim(tmpJin) <> "" And tmpJin <> "00" Then
                ' The lookup uses today's date as yyyyMMdd, not the admission date.
                tmpKwamok = KwamokSeek(myCon, tmpJin, Format(Today, "yyyyMMdd"))
                tmpKwamokHname = KwamokNameSeek(myCon, tmpKwamok)
                ' Writes "code name" into row 0, column 6 of the active sprChung sheet.
                .Cells(0, 6).Value = tmpKwamok & " " & tmpKwamokHname
            End If
        End With
    End Sub

End Class
