' Stand-in for the host's loader program, prjLoading.exe, which the screens start under BasePath
' with a request as their arguments (frmChungit's receipt reissue sends
' "영수증재발행,<user>,<receipt key>,<date>,<oriental medicine flag>,<BasePath>"). It does not do the
' host's work: it appends the request to prjLoading.log beside itself and shows a window that
' lists the parts of what it was asked.
Module prjLoading
    Sub Main(args As String())
        Dim request As String = String.Join(" ", args)
        ' Started as "BasePath\prjLoading.exe" under Mono, the path keeps its backslash.
        Dim folder As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location.Replace("\"c, IO.Path.DirectorySeparatorChar))
        IO.File.AppendAllText(IO.Path.Combine(folder, "prjLoading.log"), request & Environment.NewLine)
        System.Windows.Forms.MessageBox.Show(String.Join(Environment.NewLine, request.Split(","c)), "prjLoading (stand-in)")
    End Sub
End Module
