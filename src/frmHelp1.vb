''' <summary>
''' Steps through a fixed sequence of ten help images, indexes 0 to 9, in PictureBox1. The Gubun
''' field holds the current index, and Load shows index 0. The Next and Prev handlers move the index
''' by one, ask MyImages for that page's picture, and then hide whichever button would step past
''' either end.
''' </summary>
Public Class frmHelp1
    Private Gubun As Integer
    Private Sub frmHelp1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = MyImages(0)
    End Sub
    ''' <summary>
    ''' Loads every page resource on each call and sets PictureBox1.Image only when the index
    ''' matches a case from 0 to 9. Any other index leaves the current picture in place, so the
    ''' returned image is whatever the box already held. The untyped parameter shadows the Gubun
    ''' field.
    ''' </summary>
    Private Function MyImages(ByVal Gubun) As Image


        Dim Image0 As Image = My.Resources.Title
        Dim Image01 As Image = My.Resources.P01 '소득공제 신청서 표지
        Dim Image02 As Image = My.Resources.P02 '부양가족명세서
        Dim Image03 As Image = My.Resources.P03 '소득공제명세서 표지
        Dim Image04 As Image = My.Resources.P04 '소득공제명세서
        Dim Image05 As Image = My.Resources.P05 '저축명세서
        Dim Image06 As Image = My.Resources.P06 '소득공제 신청금액 입력서 표지
        Dim Image07 As Image = My.Resources.P07 '보장성보험료
        Dim Image08 As Image = My.Resources.P08 '신용카드 표지
        Dim Image09 As Image = My.Resources.P09 '신용카드 사용금액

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
        End Select
        Return PictureBox1.Image
    End Function


    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        ' Increments the index and caps it at 10. Because BtnNext is hidden at 9, clicking moves
        ' the index through 0 to 9.
        If Gubun < 10 Then Gubun += 1

        PictureBox1.Image = MyImages(Gubun)

        ' At either end only the button for that direction is hidden, and the other keeps its last
        ' state. For example, stepping from 8 to 9 hides BtnNext and leaves BtnPrev visible.
        If Gubun = 0 Then
            BtnPrev.Visible = False
            Return
        ElseIf Gubun = 9 Then
            BtnNext.Visible = False
            Return
        Else
            BtnNext.Visible = True
            BtnPrev.Visible = True
        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnPrev.Click
        ' Decrements the index, never below 0. Stepping from 1 to 0 hides BtnPrev, while BtnNext
        ' stays visible from the middle range.
        If Gubun > 0 Then Gubun -= 1
        PictureBox1.Image = MyImages(Gubun)

        If Gubun = 0 Then
            BtnPrev.Visible = False
            Return
        ElseIf Gubun = 9 Then
            BtnNext.Visible = False
            Return
        Else
            BtnNext.Visible = True
            BtnPrev.Visible = True
        End If
    End Sub
End Class
