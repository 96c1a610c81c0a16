' Handles the keyboard and focus events for the admission and claim fields of frmChungit. Enter,
' Down, Up and sometimes Right move focus along a fixed chain of boxes, padding numeric parts as
' they go. Four hidden search boxes each send their value to Listgo with a key from 1 to 4 and the
' active sheet index, then clear and hide themselves; losing focus hides them as well. The bed
' code is built from three boxes padded to 3, 4 and 2 digits, and it is checked against the bs and
' it tables when the last box loses focus. Two helpers attach per-row combo cell types to the
' sprChung sheet.
Option Strict Off
Option Explicit On

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon

Partial Public Class frmChungit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' A numeric chart is padded to eight digits (typed 123 becomes 00000123), while a non-numeric
    ''' chart is passed on only trimmed. ibwonLoad then receives the chart and the picker date as
    ''' yyyyMMdd. An empty chart ends the call before any loading.
    ''' </summary>
    Public Sub IbDayKeydown()
        Dim strChart As String
        Dim strIbymd As String

        strChart = Trim(txtChart.Text)
        If IsNumeric(strChart) = True Then
            strChart = Format(Val(strChart), "00000000")
        End If

        If Trim(strChart) = "" Then
            Exit Sub
        End If


        strIbymd = Format(dtpIbYmd.Value, "yyyyMMdd")

        If Trim(strIbymd) = "" Then
            Exit Sub
        End If

        ibwonLoad(strChart, strIbymd)
    End Sub

    ''' <summary>
    ''' Only Enter with a numeric value acts: the value is padded to eight digits, searched with key
    ''' 1, and the box is cleared and hidden. A non-numeric value leaves the box open and unchanged.
    ''' </summary>
    Private Sub txtSchart_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSchart.KeyDown
        Dim strKey As String
        Dim strGubun As String = ""
        Dim strChart As String
        Dim intRow As Integer

        strKey = "1"

        If e.KeyCode = 13 Then
            If IsNumeric(txtSchart.Text) = True Then
                txtSchart.Text = Format(Val(txtSchart.Text), "00000000")
                strChart = txtSchart.Text
                ' Listgo's row argument receives ItemSheet's active sheet index, not a row number;
                ' the other search boxes do the same.
                intRow = ItemSheet.ActiveSheetIndex
                Listgo(strKey, strChart, intRow, strGubun)
                txtSchart.Text = ""
                txtSchart.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any loss of focus discards half-typed text and hides the box, so a search happens only
    ''' through Enter.
    ''' </summary>
    Private Sub txtSchart_LostFocus(sender As Object, e As EventArgs) Handles txtSchart.LostFocus
        txtSchart.Text = ""
        txtSchart.Visible = False
    End Sub

    ''' <summary>
    ''' Key 3 search: dashes are removed so that a value typed as yyyy-MM-dd reaches Listgo as eight
    ''' digits. Unlike the chart box, an empty value still triggers Listgo.
    ''' </summary>
    Private Sub txtSibymd_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSibymd.KeyDown
        Dim strKey As String
        Dim strGubun As String = ""
        Dim strSibYmd As String
        Dim intRow As Integer

        strKey = "3"
        If e.KeyCode = 13 Then
            strSibYmd = Trim(txtSibymd.Text)
            If Not strSibYmd = "" Then
                strSibYmd = Replace(strSibYmd, "-", "")
            End If
            intRow = ItemSheet.ActiveSheetIndex
            Listgo(strKey, strSibYmd, intRow, strGubun)
            txtSibymd.Text = ""
            txtSibymd.Visible = False
        End If
    End Sub

    Private Sub txtSibymd_LostFocus(sender As Object, e As EventArgs) Handles txtSibymd.LostFocus
        txtSibymd.Text = ""
        txtSibymd.Visible = False
    End Sub

    ''' <summary>
    ''' Key 2 search passes the trimmed name with no formatting, and an empty name is sent as well.
    ''' </summary>
    Private Sub txtSname_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSname.KeyDown
        Dim strKey As String
        Dim strSname As String
        Dim strGubun As String = ""
        Dim intRow As Integer

        strKey = "2"
        If e.KeyCode = 13 Then
            strSname = Trim(txtSname.Text)
            intRow = ItemSheet.ActiveSheetIndex
            Listgo(strKey, strSname, intRow, strGubun)
            txtSname.Text = ""
            txtSname.Visible = False
        End If
    End Sub

    Private Sub txtSname_LostFocus(sender As Object, e As EventArgs) Handles txtSname.LostFocus
        txtSname.Text = ""
        txtSname.Visible = False
    End Sub

    ''' <summary>
    ''' Key 4 search uses the same dash stripping as the key 3 box and also sends empty values.
    ''' </summary>
    Private Sub txtSteymd_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSteymd.KeyDown
        Dim strKey As String
        Dim strGubun As String = ""
        Dim strStEYmd As String
        Dim intRow As Integer

        strKey = "4"
        If e.KeyCode = 13 Then
            strStEYmd = Trim(txtSteymd.Text)
            If Not strStEYmd = "" Then
                strStEYmd = Replace(strStEYmd, "-", "")
            End If
            intRow = ItemSheet.ActiveSheetIndex
            Listgo(strKey, strStEYmd, intRow, strGubun)
            txtSteymd.Text = ""
            txtSteymd.Visible = False
        End If
    End Sub

    Private Sub txtSteymd_LostFocus(sender As Object, e As EventArgs) Handles txtSteymd.LostFocus
        txtSteymd.Text = ""
        txtSteymd.Visible = False
    End Sub

    Private Sub txtItChamgo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtItChamgo.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return
        End Select
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets typed input replace the old value; the other GotFocus
    ''' handlers below follow the same pattern.
    ''' </summary>
    Private Sub TxtJuso_GotFocus(sender As Object, e As EventArgs) Handles txtJuso.GotFocus
        txtJuso.SelectionStart = 0
        txtJuso.SelectionLength = Len(txtJuso.Text)
    End Sub

    ''' <summary>
    ''' Enter and Down move to txtChamgo and Up moves back to txtTel, which keeps this box inside
    ''' the Piboname, Tel, Juso, Chamgo chain.
    ''' </summary>
    Private Sub txtJuso_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJuso.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return
                txtChamgo.Focus()
            Case System.Windows.Forms.Keys.Down
                txtChamgo.Focus()
            Case System.Windows.Forms.Keys.Up
                txtTel.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The bed picker opens before the read-only test, so on a read-only box the list can still be
    ''' viewed but its choice is dropped with a message. A chosen code is split 3/4/2 across the
    ''' three bed boxes, so 101020301 gives 101, 0203 and 01. An empty choice changes nothing.
    ''' </summary>
    Private Sub txtLBs_DoubleClick(sender As Object, e As EventArgs) Handles txtLBs.DoubleClick

        Dim strBsItLoad As String

        strBsItLoad = bsItLoad()

        If Trim(strBsItLoad) = "" Then
            Exit Sub
        End If

        If txtLBs.ReadOnly = True Then
            Msg("병실 변경은 입원시에만 가능합니다.!!" & vbCrLf & vbCrLf & " 변경을 클릭하여 병실을 변경하세요.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        txtLBs.Text = Left(strBsItLoad, 3)
        txtMBs.Text = Mid(strBsItLoad, 4, 4)
        txtSBs.Text = Right(strBsItLoad, 2)
    End Sub

    ''' <summary>
    ''' Shows the bed state list and returns the chosen bed code, or "" when none was chosen.
    ''' </summary>
    Private Function bsItLoad() As String
        Dim bsCode As String = ""
        Try
            ' Today's date goes in as yyyyMMdd. Any exception is shown in a message box rather
            ' than rethrown, so the caller sees only the returned string, which is empty unless
            ' the call filled it.
            Call New clsWonmu().BsStateLoad(myCon, WSREC, "", "", 0, True, bsCode, CurrentUser, Application.StartupPath, Format(Now(), "yyyyMMdd"), False)
        Catch ex As Exception
            DevComponents.DotNetBar.MessageBoxEx.Show(ex.Message)
        End Try
        Return bsCode
    End Function

    ''' <summary>
    ''' Because this also handles MouseDown, every click selects the text again and shows the
    ''' double-click hint in lblInfo.
    ''' </summary>
    Private Sub TxtLbs_GotFocus(sender As Object, e As EventArgs) Handles txtLBs.GotFocus, txtLBs.MouseDown
        txtLBs.SelectionStart = 0
        txtLBs.SelectionLength = Len(txtLBs.Text)
        lblInfo.Text = "☞ 더블클릭시  전제 병실현황 ! "
    End Sub

    ''' <summary>
    ''' Enter, Down and Right pad the ward to three digits, so 5 becomes 005, and a non-numeric
    ''' entry becomes 000 through Val. Up leaves the text as typed.
    ''' </summary>
    Private Sub TxtLbs_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLBs.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return
                txtLBs.Text = Format(Val(txtLBs.Text), "000")
                txtMBs.Focus()
            Case System.Windows.Forms.Keys.Down
                txtLBs.Text = Format(Val(txtLBs.Text), "000")
                txtMBs.Focus()
            Case System.Windows.Forms.Keys.Right
                txtLBs.Text = Format(Val(txtLBs.Text), "000")
                txtMBs.Focus()
            Case System.Windows.Forms.Keys.Up
                txtChamgo.Focus()
        End Select
    End Sub

    Private Sub TxtMbs_GotFocus(sender As Object, e As EventArgs) Handles txtMBs.GotFocus, txtMBs.MouseDown
        txtMBs.SelectionStart = 0
        txtMBs.SelectionLength = Len(txtMBs.Text)
    End Sub

    Private Sub TxtMbs_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMBs.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Right
                ' The room number is padded to four digits, the middle part of the 3/4/2 bed code.
                txtMBs.Text = Format(Val(txtMBs.Text), "0000")
                txtSBs.Focus()
            Case System.Windows.Forms.Keys.Up
                txtChamgo.Focus()
        End Select
    End Sub

    Private Sub TxtName_GotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus
        txtName.SelectionStart = 0
        txtName.SelectionLength = Len(txtName.Text)
    End Sub

    ''' <summary>
    ''' Enter and Down go on to JinCombo, and Up keeps focus on this box.
    ''' </summary>
    Private Sub TxtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return
                JinCombo.Focus()
            Case System.Windows.Forms.Keys.Up
                txtName.Focus()
            Case System.Windows.Forms.Keys.Down
                JinCombo.Focus()
        End Select
    End Sub

    Private Sub TxtPiboname_GotFocus(sender As Object, e As EventArgs) Handles txtPiboname.GotFocus, txtPiboname.MouseDown
        txtPiboname.SelectionStart = 0
        txtPiboname.SelectionLength = Len(txtPiboname.Text)
    End Sub

    Private Sub TxtPiboname_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPiboname.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return
                txtTel.Focus()
            Case System.Windows.Forms.Keys.Down
                txtTel.Focus()
            Case System.Windows.Forms.Keys.Up
                JinCombo.Focus()
        End Select
    End Sub

    Private Sub TxtSbsGotFocus(sender As Object, e As EventArgs) Handles txtSBs.GotFocus, txtSBs.MouseDown
        txtSBs.SelectionStart = 0
        txtSBs.SelectionLength = Len(txtSBs.Text)
    End Sub

    ''' <summary>
    ''' Unlike the ward and room parts, Up also pads the bed to two digits before it leaves, so 3
    ''' becomes 03.
    ''' </summary>
    Private Sub TxtSbs_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSBs.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return
                txtSBs.Text = Format(Val(txtSBs.Text), "00")
                cmbChojae.Focus()
            Case System.Windows.Forms.Keys.Down
                txtSBs.Text = Format(Val(txtSBs.Text), "00")
                cmbChojae.Focus()
            Case System.Windows.Forms.Keys.Up
                txtSBs.Text = Format(Val(txtSBs.Text), "00")
                txtChamgo.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The bed part is accepted only after two checks. Its number must not exceed bs_bed in the
    ''' first bs row for the ward and room, and the full code must not already be held in it by
    ''' another chart whose it_gubun is not 2. A failed check clears txtSBs, and the capacity check
    ''' also returns focus to it.
    ''' </summary>
    Private Sub TxtSBs_LostFocus(sender As Object, e As EventArgs) Handles txtSBs.LostFocus
        Dim ds As DataTable = Nothing
        Dim strSelect As String = ""
        Dim f_Bscode As String
        Dim m_Chart As String
        Dim ds2 As DataTable = Nothing
        Dim strSelect2 As String = ""
        Dim F_Dong As String = txtLBs.Text
        Dim F_Sil As String = txtMBs.Text

        ' An empty bed part skips both checks and moves straight to cmbChojae.
        If txtSBs.Text = "" Then
            cmbChojae.Focus()
            Exit Sub
        End If

        Try
            ' Backslashes and single quotes in the ward and room text are doubled before being
            ' placed inside the quoted SQL literals.
            strSelect2 = "SELECT bs_bed FROM bs WHERE bs_dong= '" & Replace(Replace(F_Dong, "\", "\\"), "'", "''") & "' "
            strSelect2 = strSelect2 & " AND bs_sil = '" & Replace(Replace(F_Sil, "\", "\\"), "'", "''") & "'  "
            ds2 = My_SELECT(myCon, strSelect2, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(strSelect2, True)
            Exit Sub
        End Try

        ' When no bs row matches, no capacity limit applies. With bs_bed 4, a typed 5 is rejected
        ' and a typed 4 passes.
        If ds2.Rows.Count > 0 Then
            If Val(ds2.Rows(0)("bs_bed")) < Val(txtSBs.Text) Then
                Msg("등록된 병상을 초과하였습니다.!!!", MessageBoxButtons.OK, 1, "")
                txtSBs.Text = ""
                txtSBs.Focus()
                ds2 = Nothing
                Exit Sub
            End If
        End If

        ' The code is rebuilt from the values, not the raw text, so ward 1, room 23 and bed 4 give
        ' 001002304 whether or not the boxes were padded yet.
        f_Bscode = Format(Val(txtLBs.Text), "000") + Format(Val(txtMBs.Text), "0000") + Format(Val(txtSBs.Text), "00")

        m_Chart = txtChart.Text
        Try
            strSelect = " SELECT it_bscode FROM it WHERE"
            strSelect = strSelect & " it_bscode = '" & f_Bscode & "' "
            ' Leaving out the current chart lets a patient keep the bed they already hold, and
            ' rows whose it_gubun is 2 do not count as occupying.
            strSelect = strSelect & " AND it_chart <> '" & Replace(Replace(m_Chart, "\", "\\"), "'", "''") & "' AND it_gubun  <> '2'  "
            ds = My_SELECT(myCon, strSelect, WSREC.DBDir)
        Catch ex As Exception
            ErrLog2(strSelect, True)
            Exit Sub
        End Try

        If ds.Rows.Count > 0 Then
            Msg("이미 등록된 병상입니다. 다른 병상을 선택해주세요.!!!", MessageBoxButtons.OK, 1, "")
            txtSBs.Text = ""
            Exit Sub
        End If

        ds.Dispose()
        ds = Nothing

        ' Padding happens only after both checks pass, so 4 becomes 04.
        txtSBs.Text = Format(Val(txtSBs.Text), "00")
    End Sub

    Private Sub TxtSik_GotFocus(sender As Object, e As EventArgs) Handles txtSik.GotFocus, txtSik.MouseDown
        txtSik.SelectionStart = 0
        txtSik.SelectionLength = Len(txtSik.Text)
    End Sub

    Private Sub TxtSik_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSik.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return
                txtSik1.Focus()
            Case System.Windows.Forms.Keys.Down
                txtSik1.Focus()
            Case System.Windows.Forms.Keys.Up
                txtCha.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The value is stored in upper case however it was typed.
    ''' </summary>
    Private Sub TxtSik_LostFocus(sender As Object, e As EventArgs) Handles txtSik.LostFocus
        txtSik.Text = UCase(txtSik.Text)
    End Sub

    Private Sub TxtSik1_GotFocus(sender As Object, e As EventArgs) Handles txtSik1.GotFocus, txtSik1.MouseDown
        txtSik1.SelectionStart = 0
        txtSik1.SelectionLength = Len(txtSik1.Text) + 1
    End Sub

    Private Sub txtSik1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSik1.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                txtDrg.Focus()
        End Select
    End Sub

    Private Sub TxtTel_GotFocus(sender As Object, e As EventArgs) Handles txtTel.GotFocus, txtTel.MouseDown
        txtTel.SelectionStart = 0
        txtTel.SelectionLength = Len(txtTel.Text)
    End Sub

    Private Sub txtTel_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTel.KeyDown
        Select Case e.KeyCode
            Case 13
                txtJuso.Focus()
            Case System.Windows.Forms.Keys.Down
                txtJuso.Focus()
            Case System.Windows.Forms.Keys.Up
                txtPiboname.Focus()
        End Select
    End Sub

    Private Sub TxtTime1_GotFocus(sender As Object, e As EventArgs) Handles txtTime1.GotFocus, txtTime1.MouseDown
        txtTime1.SelectionStart = 0
        txtTime1.SelectionLength = Len(txtTime1.Text)
    End Sub

    ''' <summary>
    ''' Only Enter is handled here: the hour is padded to two digits (9 becomes 09) and focus moves
    ''' to the minute box.
    ''' </summary>
    Private Sub txtTime1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTime1.KeyDown
        Select Case e.KeyCode
            Case 13 ' 엔터일때
                txtTime1.Text = Format(Val(txtTime1.Text), "00")
                txtTime2.Focus()
        End Select
    End Sub

    Private Sub txtTime2_GotFocus(sender As Object, e As EventArgs) Handles txtTime2.GotFocus, txtTime2.MouseDown
        txtTime2.SelectionStart = 0
        txtTime2.SelectionLength = Len(txtTime2.Text)
    End Sub

    ''' <summary>
    ''' Enter pads the value and moves on to the bed ward box, while Down skips to JinCombo without
    ''' padding.
    ''' </summary>
    Private Sub txtTime2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTime2.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Return
                txtTime2.Text = Format(Val(txtTime2.Text), "00")
                txtLBs.Focus()
            Case System.Windows.Forms.Keys.Down
                JinCombo.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Reads columns 0, 1 and 7 of the given row, then gives column 9 a combo whose options depend
    ''' on them. Nothing changes if column 0 or 1 is blank, if column 7 does not start with a number
    ''' of at least 1, or if no branch matches. The branches are tested in order and the first match
    ''' wins.
    ''' </summary>
    Private Sub LtcDRGComboAdd(Row As Integer)
        Dim strSiksa As String
        Dim strJindateT As String
        Dim strView As String
        Dim strIn As String
        Dim ctl As ComboBoxCellType
        ctl = New ComboBoxCellType
        ctl.Editable = True
        ctl.ListWidth = 200
        ' Only the first character of cmbIndex's text is used in the first branch.
        strIn = Left(cmbIndex.Text, 1)

        Dim seet As SheetView = sprChung.ActiveSheet
        With seet
            strSiksa = Left(.Cells(Row, 0).Value, 2)
            strJindateT = Trim(.Cells(Row, 1).Value)
            strView = Left(Trim(.Cells(Row, 7).Value), 2)
            If Trim(strSiksa) = "" Or Trim(strJindateT) = "" Then
                Exit Sub
            End If
            If IsNumeric(strView) = False Or Val(strView) < 1 Then
                Exit Sub
            End If
            ' Dates are compared as yyyyMMdd text, which for equal-length digit strings gives the
            ' same order as the dates. The first branch offers only the two options 0 and 1.
            If Trim(strIn) = "4" And Trim(strSiksa) = "04" And Trim(strJindateT) >= "20120701" Then
                ctl.Editable = True
                ctl.Items = {"0 행위별", "1 DRG"}
                .Cells(Row, 9).CellType = ctl
            ElseIf UCase(WSREC.Setup104) = "Y" And Trim(strJindateT) > Trim(WSREC.Setup106) Then
                If LtcDrgCheck.Checked = True And (Trim(strSiksa) = "04" Or Trim(strSiksa) = "05" Or Trim(strSiksa) = "07" Or Trim(strSiksa) = "08") Then
                    If ((Trim(strSiksa) = "05" Or Trim(strSiksa) = "07" Or Trim(strSiksa) = "08") And Trim(strJindateT) < "20080101") Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
                If Trim(strJindateT) < "20080101" Then
                    ctl.Editable = True
                    ctl.Items = {"0 제외기간", "1 정액기간", "2 욕창군기간", "3 특정기간"}
                    .Cells(Row, 9).CellType = ctl
                Else
                    ctl.Editable = True
                    ctl.Items = {"0 제외기간", "1 정액기간", "3 특정기간"}
                    ' When Setup238 is Y and the date is on or after 20160901, option 9 is added
                    ' to the three-option list.
                    If UCase(WSREC.Setup238) = "Y" And Trim(strJindateT) >= "20160901" Then
                        ctl.Items = {"0 제외기간", "1 정액기간", "3 특정기간", "9 완화의료"}
                    End If
                    .Cells(Row, 9).CellType = ctl
                End If
            ElseIf UCase(WSREC.Setup238) = "Y" And Trim(strJindateT) > Trim(WSREC.Setup239) And Trim(strJindateT) >= "20110901" Then
                If LtcDrgCheck.Checked = True And (Trim(strSiksa) = "04" Or Trim(strSiksa) = "05") Then
                Else
                    Exit Sub
                End If

                ctl.Editable = True
                ctl.Items = {"0 일반병동", "1 암질환"}
                If Trim(strJindateT) < "20150715" Then
                    ctl.Items = {"0 일반병동", "1 암질환", "2 암이외질환"}
                End If
                .Cells(Row, 9).CellType = ctl

            End If
        End With
        seet = Nothing
    End Sub

    ''' <summary>
    ''' Puts an editable combo on one cell of the active sheet. Yuhyung 07 gets the extra U option,
    ''' and both lists begin with an empty item so the cell can be left blank. Row and Col are
    ''' narrowed with CInt, which throws on values outside the Integer range.
    ''' </summary>
    Public Sub sanghaeComboSet(Row As Long, Col As Long, Yuhyung As String)
        Dim seet As SheetView = sprChung.ActiveSheet
        Dim ctl As ComboBoxCellType
        ctl = New ComboBoxCellType
        ctl.Editable = True
        ctl.ListWidth = 200

        ctl.Editable = True
        If Trim(Yuhyung) = "07" Then
            ctl.Items = {"", "C 양한방협진", "D 자연분만중 기왕증진료", "E 정신과입원중 타상병진료", "F 암,중증,산정특례 타상병진료", "G 산모명세서와 분리청구하는 신생아 진료분",
                                                         "I 희귀난치성질환자 타상병진료", "M 투석정액, 틀니 타상병진료", "O 의료급여정액 타상병진료", "U 주된 사고로 진료 중 다른 사고에 대한 진료", "4 기타 타상병진료"}
        Else
            ctl.Items = {"", "C 양한방협진", "D 자연분만중 기왕증진료", "E 정신과입원중 타상병진료", "F 암,중증,산정특례 타상병진료", "G 산모명세서와 분리청구하는 신생아 진료분",
                                                         "I 희귀난치성질환자 타상병진료", "M 투석정액, 틀니 타상병진료", "O 의료급여정액 타상병진료", "4 기타 타상병진료"}
        End If
        ' Single-character auto search lets the leading code letter or digit select an entry.
        ctl.AutoSearch = AutoSearch.SingleCharacter
        seet.Cells(CInt(Row), CInt(Col)).CellType = ctl
        seet = Nothing
    End Sub

End Class
