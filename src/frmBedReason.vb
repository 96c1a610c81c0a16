' Dialog that picks a bed reason code: "M" with required free text, "E", or "W". The caller sets
' bedReason and bedReasonText and calls firstSetting before showing it. After it closes, the
' caller reads okClicked and the two fields.
Imports DevComponents.DotNetBar

Public Class frmBedReason

	Public bedReason As String
	Public bedReasonText As String
	Public okClicked As Boolean

	''' <summary>
	''' Only "M" restores the saved text. Any other code, including an empty one, selects the third
	''' option.
	''' </summary>
	Function firstSetting() As Boolean

        Select Case Trim(bedReason)
            Case "M"
                optBedReason0.Checked = True
                txtReason.Enabled = True
                txtReason.Text = bedReasonText
            Case "E"
                optBedReason1.Checked = True
            Case Else
                optBedReason2.Checked = True
        End Select

        Return True
    End Function

	Private Sub frmBedReason_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter

	End Sub

	''' <summary>
	''' Cancelling clears both fields, so the caller gets empty values along with okClicked False.
	''' </summary>
	Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		okClicked = False
		bedReason = ""
		bedReasonText = ""
		Me.Close()

	End Sub

	''' <summary>
	''' Choosing "E" or "W" leaves bedReasonText unchanged from whatever the caller preloaded.
	''' </summary>
	Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click

		If optBedReason0.Checked Then
			If Trim(txtReason.Text) = "" Then
				MsgBox("사유를 기재하여야 합니다.!!", MsgBoxStyle.Information, "한 빛 정 보 (주)")
				Exit Sub
			End If
			bedReasonText = Trim(txtReason.Text)
			bedReason = "M"
		ElseIf optBedReason1.Checked Then
			bedReason = "E"
		Else
			bedReason = "W"
		End If
		okClicked = True
		Me.Close()

	End Sub

	''' <summary>
	''' One handler serves all three options. A Tag whose Val is 0 enables the reason text box, and
	''' any other Tag disables it.
	''' </summary>
	Private Sub optBedReason0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optBedReason0.CheckedChanged, optBedReason1.CheckedChanged, optBedReason2.CheckedChanged

		If Val(sender.Tag) = 0 Then
			txtReason.Enabled = True
		Else
			txtReason.Enabled = False
		End If

	End Sub
End Class
