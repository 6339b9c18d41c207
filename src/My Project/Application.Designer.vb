Namespace My

    'The start: Main is the main form, and the language of My.Settings.lang is loaded before it.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Main
        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Declarer.startPath = My.Application.Info.DirectoryPath
            If Not Declarer.startPath Like "*Debug" Then On Error Resume Next
            Declarer.LanguageDocument.Load(Declarer.startPath & "\langs\" & My.Settings.lang & ".xml")
            Declarer.LanguageElement = Declarer.LanguageDocument("LANG_TEXT")
        End Sub
    End Class
End Namespace
