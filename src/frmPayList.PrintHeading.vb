' Draws the heading, fixed labels and issuer details of a printed medical-payment confirmation
' form, and holds the form's print-setup, period, business-list and logo helpers. SaupSeek fills
' cmbSaup in one of two formats depending on chkSaupCode, and Heading later parses cmbSaup.Text in
' the matching format to decide whether the title gets the hanbang prefix. Heading reads the
' patient, issuer, date and page values from pList through a With block. cmdPrintSet_Click starts
' printing only after the user confirms the print dialog.
Imports pelnodexDrawPrint.clsDrawPrint
Imports pelnodexModCommon.modCommon ' 공통 모듈 가져오기
Imports MySql.Data.MySqlClient

Partial Public Class frmPayList
    Inherits DevComponents.DotNetBar.OfficeForm

    ' 인쇄 설정

    Private Sub Heading(ByVal dPrt As pelnodexDrawPrint.clsDrawPrint)
        ' Every value drawn below comes from pList, so it must be filled before Heading runs,
        ' including nPage for the page counter.
        With pList

            ' Each Font call sets the style for the text calls that follow it, so moving a text
            ' call across a Font call changes its size or weight.
            dPrt.Font("돋움", 10, FontStyle.Bold)
            dPrt.myCelText_ForVB($"페이지 ☞", 2, 4, 57, 68, "L")
            dPrt.myCelText_ForVB($"{ .nPage}", 2, 4, 68, 72, "R")

            dPrt.Font("돋움", 16, FontStyle.Bold)

            Dim saupcode As String ' 2023.01.25
            Dim hanbang As String ' 2023.01.25
            ' Val reads only the leading digits, so text without a code gives 0 and no prefix. In the
            ' business-code list the code follows the two-letter label and " / ".
            saupcode = Val(If(chkSaupCode.Checked, Strings.Mid(cmbSaup.Text, 6), Strings.Left(cmbSaup.Text, 2))) ' 2023.01.25 한방사업자 초과
            If WSREC.HanbangYn Then    '2022.11.14 임시처리...
                ' The prefix is added only when saupcode is 1 through 4 and that WKSREC entry's
                ' kSetup11 is "Y". A code such as 12, taken from a registration number, gives no
                ' prefix.
                hanbang = If(saupcode >= 1 AndAlso saupcode <= 4 AndAlso WKSREC(saupcode).kSetup11 = "Y", "(한방) ", "")
            Else
                hanbang = ""
            End If

            ' hanbang is either empty or ends in a space, so the title reads correctly either way.
            dPrt.myCelText_ForVB($"{hanbang}진료비(약제비) 납입 확인서", 4, 8, 2, 68, "C")  ' 2022.03.29

            dPrt.Font("돋움", 10, FontStyle.Bold)
            dPrt.myCelText_ForVB("환자 성명", 8, 10, 2, 15, "C")
            dPrt.myCelText_ForVB("주민등록번호", 8, 10, 36, 48, "C")

            dPrt.myCelText_ForVB("진료ㆍ조제일자", 12, 13, 2, 15, "C")
            dPrt.myCelText_ForVB("(진료기간)", 13, 14, 2, 15, "C")

            dPrt.Font("돋움", 9, FontStyle.Bold)
            dPrt.myCelText_ForVB("구분", 11, 12, 14, 19, "C")
            dPrt.myCelText_ForVB("(입원,", 12, 13, 14, 19, "C")
            dPrt.myCelText_ForVB("외래)", 13, 14, 14, 19, "C")

            dPrt.Font("돋움", 10, FontStyle.Bold)
            dPrt.myCelText_ForVB("진료비(약제비) 내 역", 10, 12, 18, 48, "C")

            dPrt.myCelText_ForVB("총 액", 12, 14, 18, 24, "C")
            dPrt.myCelText_ForVB("(①+②", 13, 15, 18, 24, "C")
            dPrt.myCelText_ForVB("+③+④)", 14, 16, 18, 24, "C")

            dPrt.myCelText_ForVB("급     여", 12, 13, 24, 42, "C")
            dPrt.myCelText_ForVB("일부 본인부담", 13, 14, 24, 36, "C")
            dPrt.myCelText_ForVB("①공단", 14, 15, 24, 30, "C")
            dPrt.myCelText_ForVB("부담금", 15, 16, 24, 30, "C")

            dPrt.myCelText_ForVB("②환자", 14, 15, 30, 36, "C")
            dPrt.myCelText_ForVB("부담금", 15, 16, 30, 36, "C")

            dPrt.myCelText_ForVB("③전액", 13, 14, 36, 42, "C")
            dPrt.myCelText_ForVB("본  인", 14, 15, 36, 42, "C")
            dPrt.myCelText_ForVB("부담금", 15, 16, 36, 42, "C")

            dPrt.myCelText_ForVB("비 급 여", 12, 13, 42, 48, "C")
            dPrt.myCelText_ForVB("④", 13, 14, 42, 48, "C")
            dPrt.myCelText_ForVB("본  인", 14, 15, 42, 48, "C")
            dPrt.myCelText_ForVB("부담금", 15, 16, 42, 48, "C")

            dPrt.myCelText_ForVB("본  인", 12, 13, 48, 54, "C")
            dPrt.myCelText_ForVB("부  담", 13, 14, 48, 54, "C")
            dPrt.myCelText_ForVB("총  액", 14, 15, 48, 54, "C")

            dPrt.myCelText_ForVB("(②+③+④)", 15, 16, 48, 54, "C", , , , 0)

            dPrt.myCelText_ForVB("소득공제 대상액", 10, 12, 54, 72, "C")

            dPrt.myCelText_ForVB("카드", 12, 16, 54, 60, "C")

            dPrt.myCelText_ForVB("현  금", 13, 14, 60, 66, "C")
            dPrt.myCelText_ForVB("영수증", 14, 15, 60, 66, "C")

            dPrt.myCelText_ForVB("현금", 12, 16, 66, 72, "C")

            dPrt.myCelText_ForVB("계", 35, 37, 2, 18, "C")
            dPrt.myCelText_ForVB("소득공제 대상액 총계", 37, 39, 2, 47, "C")

            dPrt.myCelText_ForVB("요양기관  종류", 39, 42, 2, 15, "C")
            dPrt.myCelText_ForVB("[  ]의원급·보건기관", 39, 41, 18, 35, "L")
            dPrt.myCelText_ForVB("[  ]상급종합병원", 40, 42, 18, 30, "L")

            dPrt.myCelText_ForVB("[  ]병원급", 39, 41, 35, 50, "L")
            dPrt.myCelText_ForVB("[  ]약국·한국희귀의약품센터", 40, 42, 35, 72, "L")

            dPrt.myCelText_ForVB("[  ]종합병원", 39, 41, 50, 72, "L")

            dPrt.myCelText_ForVB("사업자등록번호", 42, 44, 2, 15, "C")
            dPrt.myCelText_ForVB("상  호", 42, 44, 25, 30, "C")
            dPrt.myCelText_ForVB("전화번호", 42, 44, 54, 60, "C")

            dPrt.myCelText_ForVB("사업장  소재지", 44, 46, 2, 15, "C")
            dPrt.myCelText_ForVB("대표자", 44, 46, 54, 60, "C")
            dPrt.myCelText_ForVB("[인]", 44, 46, 64, 72, "R")

            dPrt.Font("돋움", 10, FontStyle.Regular)
            dPrt.myCelText_ForVB("※ 「국민건강보험법」 제48조 또는 「의료급여법」 제11조의3에 따라 환자가 전액 부담한 비용과 비급여로 부담한 비",
                         49, 50, 3, 72, "L", , , , , True, 0.7)
            dPrt.myCelText_ForVB("용의 타당성 여부를 건강보험심사평가원(☏1644-200,  홈페이지:www.hira.or.kr) 에서 확인 요청하실 수 있습니다.",
                         50, 51, 5, 72, "L", , , , , True, 0.65)
            dPrt.myCelText_ForVB("※ 이 납입확인서는 「소득세법」에 따른 의료비 공제신청에 사용할 수 있습니다.", 52, 53, 3, 72, "L")
            dPrt.myCelText_ForVB("알림 : 현금영수증  문의 126    인터넷홈페이지: http://현금영수증.kr", 54, 56, 2, 72, "L")

            ' Patient values go in the blank cells beside the name and ID labels drawn above at
            ' rows 8 to 10.
            dPrt.myCelText_ForVB(.Suname, 8, 10, 16, 38, "L")
            dPrt.myCelText_ForVB(.Jumin, 8, 10, 50, 72, "L")
            ' 2023.05.10
            If WSREC.Local = "M" Then
                dPrt.myCelText_ForVB("√", 39, 41, 34, 37, "R")
            Else
                dPrt.myCelText_ForVB("√", 39, 41, 18, 20, "R")
            End If
            dPrt.myCelText_ForVB(.SaupNo, 42, 44, 15, 24, "L")
            dPrt.myCelText_ForVB(.Sangho, 42, 44, 30, 54, "L", , , , 0)
            dPrt.myCelText_ForVB(.Tel, 42, 44, 60, 72, "L")
            ' Both address lines are trimmed and split over rows 44 and 45 of the same label
            ' block.
            dPrt.myCelText_ForVB(Trim(.Address1), 44, 45, 16, 45, "L")
            dPrt.myCelText_ForVB(Trim(.address2), 45, 46, 16, 45, "L")

            dPrt.myCelText_ForVB(.Daepyo, 44, 46, 60, 72, "L")

            ' The issue date is built from three separate text fields, so empty fields leave
            ' blanks between the unit labels.
            dPrt.myCelText_ForVB($"{.Pyy}  년  {.Pmm}  월  {.Pdd}  일", 46, 48, 2, 72, "C")
        End With
    End Sub

    Private Sub cmdPrintSet_Click(sender As Object, e As EventArgs) Handles cmdPrintSet.Click

        Dim pDialog As PrintDialog '2022.03.29

        pDialog = New PrintDialog() With {
            .UseEXDialog = True,
            .PrinterSettings = PrintSetting
        }

        ' Cancelling the dialog skips printing entirely. On OK the print runs with False as its
        ' argument.
        If pDialog.ShowDialog() = DialogResult.OK Then
            Call Print(False)
        End If
    End Sub

    ''' <summary>
    ''' Selecting a year sets the period to January 1 through December 31 of that year, then moves
    ''' focus to cmdStart. The item text must parse as a date once "-01-01" is appended.
    ''' </summary>
    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged
        Dim tYy As String = cmbYear.SelectedItem

        Dim sDate As String = tYy & "-01-01"
        Dim eDate As String = tYy & "-12-31"
        dtpSymd.Value = Convert.ToDateTime(sDate)
        dtpEymd.Value = Convert.ToDateTime(eDate)
        cmdStart.Focus()

    End Sub

    ''' <summary>
    ''' Both checkboxes rebuild the list, but SaupSeek reads only chkSaupCode to choose the list
    ''' format.
    ''' </summary>
    Private Sub chkSaupCode_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaupCode.CheckedChanged, chkSaupNum.CheckedChanged   '2025.04.29
        SaupSeek()
    End Sub

    Private Sub SaupSeek()
        Dim sql As String
        Dim dt As DataTable
        Dim tNo As Integer
        Dim strYmd As String

        ' Today's date as yyyyMMdd text. The query compares it with stored dates as strings, which
        ' follows date order only when both sides use this same fixed-width format.
        strYmd = Date.Now.ToString("yyyyMMdd")

        cmbSaup.Items.Clear()

        ' Keeps doctors who have already started and either have no stop date or stop on or after
        ' today. The list has one row per doctor_saup in ascending order.
        sql = $" SELECT doctor_saup, doctor_kwamok FROM doctor 
                 WHERE (( doctor_jungji = '' AND doctor_ymd <= '{strYmd}' )
                 OR ( doctor_jungji <> '' AND doctor_ymd <= '{strYmd}' AND doctor_jungji >= '{strYmd}' )) 
                 GROUP BY doctor_saup
                 ORDER BY doctor_saup ASC "
        dt = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            ' With no active business rows the form closes instead of showing an empty list.
            Me.Close()
            Exit Sub
        End If

        ' Code format puts an all-businesses item first, then one item per business, with
        ' doctor_kwamok 80 or above choosing the hanbang label. SelectedIndex 1 selects the first
        ' real business.
        If chkSaupCode.Checked = True Then
            cmbSaup.Items.Add("전체")
            For Each r As DataRow In dt.Rows     ' 2025.03.31
                If r("doctor_kwamok") >= 80 Then
                    cmbSaup.Items.Add("한방 / " & r("doctor_saup") & " 사업자")
                Else
                    cmbSaup.Items.Add("양방 / " & r("doctor_saup") & " 사업자")

                End If
            Next
            cmbSaup.SelectedIndex = 1
        Else
            ' Number format lists WKSREC(...).SaupNo per row. tNo mirrors the loop's row index so
            ' the previous row can be compared. A number equal to the previous row's is skipped,
            ' so only consecutive repeats are dropped.
            For Each r As DataRow In dt.Rows
                If dt.Rows.Count = 1 Then
                    cmbSaup.Items.Add(WKSREC(dt.Rows(tNo)("doctor_saup")).SaupNo)
                ElseIf dt.Rows.Count > 1 Then
                    If tNo = 0 Then
                        cmbSaup.Items.Add(WKSREC(dt.Rows(tNo)("doctor_saup")).SaupNo)
                    Else
                        If WKSREC(dt.Rows(tNo)("doctor_saup")).SaupNo <> WKSREC(dt.Rows(tNo - 1)("doctor_saup")).SaupNo Then
                            cmbSaup.Items.Add(WKSREC(dt.Rows(tNo)("doctor_saup")).SaupNo)
                        End If
                    End If
                End If
                tNo += 1
            Next
            ' The first registration number is preselected. There is no all-businesses item in
            ' this format.
            cmbSaup.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns True and sets tImage only when a setup row with su_no 041 and a non-empty image
    ''' exists for this Saup. When no row is found, tImage is left as the caller passed it.
    ''' </summary>
    Private Function logoLoad(ByVal Saup As String, ByRef tImage As Drawing.Image) As Boolean
        Dim sql As String
        Dim dt As DataTable

        sql = " SELECT * FROM setup"
        ' A Nothing Saup is matched as an empty su_kwamok. The value is escaped before being
        ' placed in the quoted literal.
        sql = sql & " WHERE su_kwamok = '" & MySqlHelper.EscapeString(If(Saup, "")) & "' "
        sql = sql & " AND su_no = '041'"
        sql = sql & " AND su_image <> '' "

        dt = My_SELECT(myCon, sql, WSREC.DBDir)
        If dt.Rows.Count = 0 Then
            dt = Nothing
            Return False
        End If

        With dt.Rows(0)
            ' Only the first matching row is used. A null image yields False and clears tImage.
            If Not .IsNull("su_image") Then
                tImage = ImgLoad(.Item("su_image"))
                Return True
            Else
                tImage = Nothing
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Per-row amounts are all Double, beside two text fields for Kigan and Gubun.
    ''' </summary>
    Private Structure KumakRecord
        Public Kigan As String
        Public Gubun As String
        Public Chong As Double
        Public Chung As Double
        Public Bon As Double
        Public BBon As Double
        Public All100 As Double
        Public Bigup As Double
        Public Sunap As Double
        Public Cash As Double
        Public Card As Double
        Public CashYong As Double
    End Structure

    ''' <summary>
    ''' Holds the values Heading reads through pList, plus the line and page counters and the logo
    ''' image with its flag.
    ''' </summary>
    Friend Structure PayList
        Public Suname As String
        Public Jumin As String
        Public SaupNo As String
        Public Sangho As String
        Public Daepyo As String
        Public Address1 As String
        Public address2 As String
        Public Pyy As String
        Public Pmm As String
        Public Pdd As String
        Public Tel As String
        Public tLineIndex As Integer
        Public nLineIndex As Integer
        Public nPage As Integer
        Public TotPage As Integer
        Public logoExist As Boolean
        Public imgLogo As Drawing.Image
    End Structure

    ''' <summary>
    ''' One payment row: a Symd/Eymd range and Weibgu as text, Bigo as a note, and the amounts as
    ''' Double.
    ''' </summary>
    Friend Structure PayRec
        Public Symd As String
        Public Eymd As String
        Public Weibgu As String
        Public Chong As Double
        Public Chung As Double
        Public Bon As Double
        Public All100 As Double
        Public Sunap As Double
        Public Card As Double
        Public Cash As Double
        Public CashYong As Double
        Public DcKumak As Double
        Public Bigo As String
        Public Bigup As Double
        Public exKumak As Double
    End Structure
End Class
