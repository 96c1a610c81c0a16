' Finding and clicking the controls of the screens that a test opened.
Public Module Screens
    Public Function Find(Of T As Control)(owner As Control, name As String) As T
        Return CType(owner.Controls.Find(name, True).First(), T)
    End Function

    Public Sub Click(form As Control, name As String)
        Find(Of Button)(form, name).PerformClick()
        Application.DoEvents()
    End Sub

    Public Function Opened(name As String) As Form
        Application.DoEvents()
        Return Application.OpenForms.Cast(Of Form)().First(Function(f) f.Name = name)
    End Function

    ' Presses a key on the control, as its KeyDown takes it.
    Public Sub Key(control As Control, k As Keys)
        control.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    ' Runs a print and waits up to the given seconds for the PDF printer's new file.
    Public Sub Printed(print As Action, Optional seconds As Integer = 10)
        Dim pdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before = IO.Directory.GetFiles(pdf).Length
        print()
        Assert.True(Threading.SpinWait.SpinUntil(Function() IO.Directory.GetFiles(pdf).Length > before, seconds * 1000), "no PDF printed")
    End Sub
End Module
