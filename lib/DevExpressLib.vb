' DevExpressLib: helpers on the DevExpress ComboBoxEdit. An item carries a value (a code) beside the
' text that the box shows, so that a screen can fill the box with code/text pairs and read or set
' the choice by its code.
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraEditors

Namespace DevExpressLib.ComboBoxEditL.Extensions

    ''' <summary>An item of a ComboBoxEdit: it shows Text and stands for Value.</summary>
    Public Class ComboBoxEditItem
        Public ReadOnly Property Value As String
        Public ReadOnly Property Text As String

        Public Sub New(value As String, text As String)
            Me.Value = value
            Me.Text = text
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Module ComboBoxEditExtensions

        ''' <summary>Adds an item that shows text and stands for value.</summary>
        <Extension>
        Public Sub AddItem(cmb As ComboBoxEdit, value As String, text As String)
            cmb.Properties.Items.Add(New ComboBoxEditItem(value, text))
        End Sub

        ''' <summary>The value of the chosen item; "" when none is chosen.</summary>
        <Extension>
        Public Function GetValue(cmb As ComboBoxEdit) As String
            Dim item = TryCast(cmb.SelectedItem, ComboBoxEditItem)
            Return If(item Is Nothing, "", item.Value)
        End Function

        ''' <summary>Chooses the item that stands for value; none when no item does.</summary>
        <Extension>
        Public Sub SetValue(cmb As ComboBoxEdit, value As String)
            Dim items = cmb.Properties.Items
            For i = 0 To items.Count - 1
                Dim item = TryCast(items(i), ComboBoxEditItem)
                If item IsNot Nothing AndAlso item.Value = Trim(value & "") Then
                    cmb.SelectedIndex = i
                    Return
                End If
            Next
            cmb.SelectedIndex = -1
        End Sub

    End Module

End Namespace
