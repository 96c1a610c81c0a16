' Fills a DevExpress ComboBoxEdit with a fixed set of string pairs chosen by an EComboEdit kind.
' The shared entry point wraps the combo in a private helper, so each kind maps to one helper
' method that adds the items.
Imports DevExpressLib.ComboBoxEditL.Extensions

Public Class CommonLib
    ''' <summary>
    ''' Kinds other than 입퇴원등록_결과 add nothing to the drop-down.
    ''' </summary>
    Public Shared Sub AddComboEdit(kind As EComboEdit, cmb As DevExpress.XtraEditors.ComboBoxEdit)
        Dim funcShell As New AddComboEdits(cmb)
        Select Case kind
            Case EComboEdit.입퇴원등록_결과
                funcShell.result()
        End Select
    End Sub

    Private Class AddComboEdits
        Private cmb As DevExpress.XtraEditors.ComboBoxEdit
        Public Sub New(cmb As DevExpress.XtraEditors.ComboBoxEdit)
            Me.cmb = cmb
        End Sub

        ''' <summary>
        ''' The "0" entry with an empty caption goes first and index 0 is then selected, so the
        ''' combo opens on a blank choice.
        ''' </summary>
        Friend Sub result()
            cmb.AddItem("0", "")
            cmb.AddItem("1", "1 계속")
            cmb.AddItem("2", "2 이송")
            cmb.AddItem("3", "3 회송")
            cmb.AddItem("4", "4 사망")
            cmb.AddItem("9", "9 퇴원(종결)")
            cmb.SelectedIndex = 0
        End Sub
    End Class
End Class
