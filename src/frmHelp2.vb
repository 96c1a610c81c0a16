''' <summary>
''' Pages through eleven help images, indexes 0 to 10, in PictureBox1, with one more page than
''' frmHelp1. The gubun field holds the current index, and Load shows page 0. Each button handler
''' shifts gubun by one, fetches that page through MyImages, and hides the button that would step
''' past the first or last page.
''' </summary>
Public Class frmHelp2
    Private gubun As Integer
    Private Sub frmHelp2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = MyImages(0)
    End Sub
    ''' <summary>
    ''' Each call loads all eleven resources, assigns PictureBox1.Image inside the Select for
    ''' indexes 0 to 10, and then returns the box's image. An index outside that range returns the
    ''' picture already shown. The untyped parameter shadows the gubun field, because Visual Basic
    ''' names ignore case.
    ''' </summary>
    Private Function MyImages(ByVal Gubun) As Image

        Dim Image0 As Image = My.Resources.sTitle
        Dim Image01 As Image = My.Resources.S01 '제출서류 내역 
        Dim Image02 As Image = My.Resources.S02 '연말정산
        Dim Image03 As Image = My.Resources.S03 '의료비 지출명세서 표시
        Dim Image04 As Image = My.Resources.S04 '의료비지출명세서
        Dim Image05 As Image = My.Resources.S05 '교육비납입 
        Dim Image06 As Image = My.Resources.S06 '교육비지출명세서
        Dim Image07 As Image = My.Resources.S07 '연간 보험료 납입증명서
        Dim Image08 As Image = My.Resources.S08 '기부금 영수증
        Dim Image09 As Image = My.Resources.S09 '주택자금상환액
        Dim Image10 As Image = My.Resources.S10 '차입금상환액

        Select Case Gubun
            Case 0
                PictureBox1.Image = Image0
            Case 1
                PictureBox1.Image = Image01
            Case 2
                PictureBox1.Image = Image02
            Case 3
                PictureBox1.Image = Image03
            Case 4
                PictureBox1.Image = Image04
            Case 5
                PictureBox1.Image = Image05
            Case 6
                PictureBox1.Image = Image06
            Case 7
                PictureBox1.Image = Image07
            Case 8
                PictureBox1.Image = Image08
            Case 9
                PictureBox1.Image = Image09
            Case 10
                PictureBox1.Image = Image10
        End Select
        Return PictureBox1.Image
    End Function


    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        ' Increments the index up to 10, the last page here. That value matches the Case 10 branch
        ' and the check that hides BtnNext.
        If gubun < 10 Then gubun += 1

        PictureBox1.Image = MyImages(gubun)

        ' At the ends only the edge button changes: reaching 10 hides BtnNext and leaves BtnPrev
        ' as it was. Pages 1 to 9 show both buttons.
        If gubun = 0 Then
            BtnPrev.Visible = False
            Return
        ElseIf gubun = 10 Then
            BtnNext.Visible = False
            Return
        Else
            BtnNext.Visible = True
            BtnPrev.Visible = True
        End If
    End Sub

    Private Sub BtnPrev_Click(sender As Object, e As EventArgs) Handles BtnPrev.Click
        ' Decrements the index, stopping at 0. Stepping from 1 to 0 shows the sTitle image and
        ' hides BtnPrev.
        If gubun > 0 Then gubun -= 1

        PictureBox1.Image = MyImages(gubun)

        If gubun = 0 Then
            BtnPrev.Visible = False
            Return
        ElseIf gubun = 10 Then
            BtnNext.Visible = False
            Return
        Else
            BtnNext.Visible = True
            BtnPrev.Visible = True
        End If
    End Sub
End Class
