<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test a fresh working folder holding the program's data files, as the start command
''' does in the output folder.
''' </summary>
Module WorkFolder
    Function Enter() As String
        Dim dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "csvIx*.csv")
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        Directory.SetCurrentDirectory(dir)
        Return dir
    End Function
End Module
