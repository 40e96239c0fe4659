<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's main window as program.Main does, in a working folder of its own.
''' </summary>
Public Module ProgramFixture
    Public Function StartProgram(Optional ByVal folder As String = Nothing) As FrmTop
        If folder Is Nothing Then folder = NewFolder()
        Directory.SetCurrentDirectory(folder)
        ApplicationPath = folder
        Dim f As New FrmTop
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Function NewFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "wcs_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function
End Module
