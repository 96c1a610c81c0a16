' Supports the payment ledger form's startup: helper functions turn stored code values into
' display labels, properties expose the chart filter and the three print-option checkbox groups,
' and the constructor and Load handler set up defaults. The constructor loads three kinds of saved
' settings into mySet, and the link handler saves one of those kinds back after confirmation. The
' Load handler opens the database connection if needed, sets the date range and combo defaults,
' and finally logs the form opening and sets FormLoadChk.
Imports pelnodexModCommon
Imports pelnodexModComSpread

Partial Public Class PaymentForm
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The constructor loads the three setting kinds through this object, and lnkChk_LinkClicked
    ''' saves them.
    ''' </summary>
    Private ReadOnly mySet As MySetting = New MySetting(Me)

    ''' <summary>조회를 취소</summary>
    Private SearchCancel As Boolean = False

    ''' <summary>
    ''' The code is trimmed first, so " 1" also counts as "1"; any other value, including empty,
    ''' gets the second label.
    ''' </summary>
    Private Function Set_Weibgu(Weibgu As String)
        If Trim(Weibgu) = "1" Then
            Return "입원"

        Else
            Return "외래"
        End If

    End Function

    ''' <summary>
    ''' The code is trimmed; codes outside "04" to "09" map to an empty string.
    ''' </summary>
    Private Function Set_Yuhyung(Yuhyung As String)
        Select Case Trim(Yuhyung)
            Case "04"
                Return "보험"

            Case "05"
                Return "의급"

            Case "06"
                Return "일반"

            Case "07"
                Return "자보"

            Case "08"
                Return "산재"

            Case "09"
                Return "100%"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Unlike the other helpers, the code is compared without trimming, so " 1" falls to the empty
    ''' result.
    ''' </summary>
    Private Function Set_SunapGu(SunapGu As String) As Object
        Select Case SunapGu
            Case "1"
                Return "외래"
            Case "2"
                Return "퇴원"

            Case "3"
                Return "중간"

            Case "4"
                Return "보증금"

            Case "5"
                Return "환불"

            Case "6"
                Return "미수"

            Case Else
                Return ""
        End Select

    End Function
    ''' <summary>
    ''' "2" and any unknown code both return the same label.
    ''' </summary>
    Private Function Set_MagamGu(Magamgu As String) As String
        Select Case Trim(Magamgu)
            Case "1"
                Return "심야2"
            Case "2"
                Return "정 상"
            Case "3"
                Return "심야1"
            Case Else
                Return "정 상"
        End Select

    End Function

    ''' <summary>
    ''' "1" and any unknown code both return the same label, so an untrimmed or empty code reads as
    ''' the first option.
    ''' </summary>
    Private Function Set_IbSnGu(SunapGu As String) As Object
        Select Case SunapGu
            Case "1"
                Return "전체"
            Case "2"
                Return "원무과수납"
            Case "3"
                Return "키오스크수납"
            Case Else
                Return "전체"
        End Select

    End Function

    ''' <summary>
    ''' Gives an empty string whenever the chart filter box is unchecked, so the typed chart number
    ''' only applies while the filter is on.
    ''' </summary>
    Private ReadOnly Property SnChart
        Get
            If ChkChartFilter.Checked Then
                Return Trim(txtChart.Text)
            Else
                Return ""
            End If
        End Get
    End Property


    ''' <summary>
    ''' A new array is built on each read; the Tongjang box sits between n13 and n14, so indexes
    ''' after 13 are shifted by one.
    ''' </summary>
    Friend ReadOnly Property Chks1 As DevComponents.DotNetBar.Controls.CheckBoxX()
        Get
            Return {chkPrint1n0, chkPrint1n1, chkPrint1n2, chkPrint1n3, chkPrint1n4, chkPrint1n5, chkPrint1n6, chkPrint1n7, chkPrint1n8, chkPrint1n9, chkPrint1n10,
                    chkPrint1n11, chkPrint1n12, chkPrint1n13, chkPrint1nTongjang, chkPrint1n14}
        End Get
    End Property

    Friend ReadOnly Property Chks2 As DevComponents.DotNetBar.Controls.CheckBoxX()
        Get
            Return {chkPrint2n0, chkPrint2n1, chkPrint2n2, chkPrint2n3, chkPrint2n4, chkPrint2n5, chkPrint2n6, chkPrint2n7, chkPrint2n8, chkPrint2n9, chkPrint2n10}
        End Get
    End Property
    Friend ReadOnly Property Chks3 As DevComponents.DotNetBar.Controls.CheckBoxX()
        Get
            Return {chkPrint3n0, chkPrint3n1, chkPrint3n2, chkPrint3n3, chkPrint3n4, chkPrint3n5, chkPrint3n6, chkPrint3n7, chkPrint3n8, chkPrint3n9, chkPrint3n10}
        End Get
    End Property

    Public Sub New()

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()
        ' InitializeComponent() 초기화 끝에 초기화 코드를 추가하세요.
        mySet.Load(MySetting.Kind.수납대장)
        mySet.Load(MySetting.Kind.유형)
        mySet.Load(MySetting.Kind.사유)

        modCommon.LoadLayout(Me, LAYOUT_KEY)
    End Sub

    Private Sub FrmSn_Load(sender As Object,
                           e As EventArgs) _
                           Handles MyBase.Load

        If myCon.State = ConnectionState.Closed Then
            DbConLoad(True)
        End If
        ' Makes sure the tongjang table exists under WSREC.DBDir before the form runs queries.
        TableExist(myCon, "", WSREC.DBDir, "tongjang", True)

        Call SpreadSetCursor(Me)
        ResultSheet.Tag = "-f"

        optSaup.Checked = True
        optWe.Checked = True
        dtiSymd.Value = Date.Now
        EndDate.Value = Date.Now

        ' Both end-of-day combos are first set to -1 and then given their real index below.
        ComboSet(cmbSMagam, -1)
        ComboSet(cmbEMagam, -1)

        ' Unless Local is "M" or Setup173 is "Y", both combos are fixed at index 1 and locked.
        ' Otherwise, when the base-list entry exists the range is 0 to 2; when it does not, both
        ' are 1.
        If WSREC.Local <> "M" And UCase(WSREC.Setup173) <> "Y" Then
            ComboSet(cmbSMagam, 1)
            ComboSet(cmbEMagam, 1)
            cmbSMagam.Enabled = False
            cmbEMagam.Enabled = False
        Else
            ComboSet(cmbSMagam, If(Not clsBaseList.Exists("수납대장마감구분", "사용"), 1, 0))
            ComboSet(cmbEMagam, If(clsBaseList.Exists("수납대장마감구분", "사용"), 2, 1))
        End If

        ComboSet(CategoryCombo, 0)
        ComboSet(cmbItem, 0)
        ComboSet(cmbAlign, 0)
        ComboSet(cmbDuty, 0)
        ComboSet(cmbUser, 0)
        ComboSet(cmbIbWesnGu, 0)

        FormSet(0)

        If optIb.Checked = True Then
            ' And binds tighter than Or, so this reads (Kiosk and Setup199 = "Y") or (a
            ' corporation name is set and CIUse = "1"), combined with item index 0.
            If (cmbItem.SelectedIndex = 0) _
                And (WSREC.Kiosk And WSREC.Setup199 = "Y" Or BaseListR.실손보험청구.CIcorpName <> "" And BaseListR.실손보험청구.CIUse = "1") Then
                cmbIbWesnGu.Visible = True
            Else
                cmbIbWesnGu.Visible = False
            End If

        ElseIf optWe.Checked = True Then
            If (cmbItem.SelectedIndex = 0) And WSREC.Kiosk And WSREC.KioskGubun = "2" Then
                cmbIbWesnGu.Visible = True
            Else
                cmbIbWesnGu.Visible = False
            End If
        End If

        ' The login log result is kept on the current user, and FormLoadChk is set last, after all
        ' defaults are in place.
        _currentUser.plogAuto = LoginLogInsert(_currentUser, "수납대장")
        FormLoadChk = True

    End Sub

    Private Sub lnkChk_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkChk3.LinkClicked, lnkChk2.LinkClicked, lnkChk1.LinkClicked
        If modCommon.Msg("출력구분을 저장하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
            Exit Sub
        End If
        ' sender.Name is read late-bound; lnkChk1 and any other sender fall to Case Else and save
        ' the ledger kind.
        Select Case sender.Name
            Case lnkChk2.Name
                mySet.Save(MySetting.Kind.유형)
            Case lnkChk3.Name
                mySet.Save(MySetting.Kind.사유)
            Case Else
                mySet.Save(MySetting.Kind.수납대장)
        End Select


    End Sub


End Class
