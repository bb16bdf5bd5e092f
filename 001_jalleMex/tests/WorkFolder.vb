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

    ''' <summary>
    ''' A model read from the program's csvIxpara, csvIxmag and csvIxsf files whose names end in
    ''' suffix.
    ''' </summary>
    Function Loaded(Optional suffix As String = "") As IPSmodel1022
        Dim M As New IPSmodel1022
        For Each kind In {"para", "mag", "sf"}
            CSVReadAndWriteE15.ReadCSV("csvIx" & kind & suffix & ".csv", M)
        Next
        Return M
    End Function

    ''' <summary>
    ''' Runs a call on a thread of its own and tells whether it returned within 20 s. A failure
    ''' that the program shows in a message box blocks that thread, not the test.
    ''' </summary>
    Function Returns(work As Action) As Boolean
        Dim worker As New Threading.Thread(Sub() work()) With {.IsBackground = True}
        worker.Start()
        Return worker.Join(20000)
    End Function
End Module

Module Picture
    ''' <summary>
    ''' Counts the dark pixels (curves and axis labels, not the cyan grid) on every second row and column.
    ''' </summary>
    Function Dark(pb As Windows.Forms.PictureBox) As Integer
        Dim bmp = CType(pb.Image, Drawing.Bitmap)
        Dim n = 0
        For x = 0 To bmp.Width - 1 Step 2
            For y = 0 To bmp.Height - 1 Step 2
                If bmp.GetPixel(x, y).GetBrightness() < 0.45 Then n += 1
            Next
        Next
        Return n
    End Function
End Module
