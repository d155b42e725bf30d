''' <summary>Folders and images made for a test, and the program's settings back at their defaults.</summary>
Friend Module TestData

    Public Function NewFolder(Optional name As String = "") As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "imglist_tests", Guid.NewGuid.ToString("N").Substring(0, 8), name)
        Directory.CreateDirectory(d)
        Return d
    End Function

    Public Function MakeImages(folder As String, count As Integer, Optional ext As String = ".png") As String()
        Directory.CreateDirectory(folder)
        Dim files As New List(Of String)
        For i As Integer = 0 To count - 1
            Dim f As String = Path.Combine(folder, "img" & i.ToString & ext)
            Using bmp As New Bitmap(64, 48)
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.FromArgb(40 * i Mod 255, 100, 200))
                End Using
                bmp.Save(f, If(ext = ".jpg", Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Png))
            End Using
            files.Add(f)
        Next
        Return files.ToArray
    End Function

    ''' <summary>
    ''' Defaults, quiet (no start and end boxes), output into a fresh folder, also saved for the
    ''' next Form1 start (closing Form1 saves its settings); the lists that closing Form1 releases
    ''' at the program's end are made anew, as at a start.
    ''' </summary>
    Public Function ResetSettings() As String
        iniData_Syokika()
        Convert_Image_FilePath_List = New List(Of String)
        copy_fileObject = New List(Of IO.Compression.ZipArchiveEntry)
        Msgbox_Show_Flg = 0
        Output_Path = NewFolder("out")
        INI_Save_Load(True)
        Return Output_Path
    End Function

    Public Function Outputs(folder As String, Optional pattern As String = "*") As String()
        Return Directory.GetFiles(folder, pattern, SearchOption.AllDirectories)
    End Function
End Module
