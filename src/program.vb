Module program
    Public Sub Main()
        ' Records the working directory at start-up, which may differ from the executable's
        ' folder.
        ApplicationPath = System.IO.Directory.GetCurrentDirectory
        ' The splash closes itself on the first idle of the message loop.
        SplashForm.ShowSplash()
        ' Blocks until the FrmTop window closes.
        System.Windows.Forms.Application.Run(New FrmTop)
    End Sub

End Module
