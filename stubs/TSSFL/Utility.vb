' Stand-in for the maker's utility library (namespace TSSFL), which no registry serves: only the
' member that the program calls, written from its caller.
Namespace TSSFL.Utility

    Public Class TFile

        ' Shows the file in its folder through the system's file browser.
        Public Shared Sub ExecFileFolder(path As String)
            Shell("explorer /select," & Chr(34) & path & Chr(34), AppWinStyle.NormalFocus)
        End Sub
    End Class
End Namespace
