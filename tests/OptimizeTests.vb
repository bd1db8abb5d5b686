''' <summary>
''' Builds JPEG files in a private temp folder and checks OptimizeFiles only through what it leaves
''' on disk: the count it returns, originals unchanged byte for byte, and each name_optimized.jpg
''' beside them. xUnit makes a new instance for each test, so each test gets its own Folder, and
''' Dispose deletes it with everything in it. The overwrite test answers the modal prompt through
''' Answer timers.
''' </summary>
Public Class OptimizeTests
    Implements IDisposable

    ''' <summary>
    ''' The field initializer creates the folder before any test body runs, and the random name
    ''' keeps old files out.
    ''' </summary>
    Private ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    ''' <summary>
    ''' A noisy picture at the encoder's default quality, so a low quality makes it clearly smaller.
    ''' </summary>
    Private Function MakeJpeg(ByVal Name As String) As String
        Dim FileName As String = Path.Combine(Folder, Name)
        ' The seed is the name's length, so "one.jpg" (7) and "second.jpeg" (11) get different
        ' pixels, and each gets the same pixels on every run.
        Dim Rnd As New Random(Name.Length)
        Using Bmp As New Bitmap(120, 90)
            For x As Integer = 0 To Bmp.Width - 1
                For y As Integer = 0 To Bmp.Height - 1
                    Bmp.SetPixel(x, y, Color.FromArgb(Rnd.Next(256), Rnd.Next(256), Rnd.Next(256)))
                Next
            Next
            Bmp.Save(FileName, ImageFormat.Jpeg)
        End Using
        Return FileName
    End Function

    <Fact>
    Public Sub WritesASmallerCopyOfEachFileBesideItAndKeepsTheOriginals()
        Dim Files() As String = {MakeJpeg("one.jpg"), MakeJpeg("second.jpeg")}
        ' These are read before optimizing so the loop can prove the originals were not touched.
        Dim Before As Byte()() = Array.ConvertAll(Files, AddressOf File.ReadAllBytes)
        Using Main As New frmMain
            Main.NumericQuality.Value = 5
            Assert.Equal(2, Main.OptimizeFiles(Files))
        End Using
        For i As Integer = 0 To 1
            Assert.Equal(Before(i), File.ReadAllBytes(Files(i)))
            ' The extension is replaced, not appended, so "second.jpeg" gives
            ' "second_optimized.jpg".
            Dim Optimized As String = Path.Combine(Folder, Path.GetFileNameWithoutExtension(Files(i)) & "_optimized.jpg")
            ' The lower bound of 1 fails on an empty copy.
            Assert.InRange(New FileInfo(Optimized).Length, 1, Before(i).Length \ 2)
        Next
    End Sub

    <Fact>
    Public Sub AsksBeforeOverwritingAndOnlyYesRewritesTheFile()
        Dim Orig As String = MakeJpeg("three.jpg")
        Dim Dest As String = Path.Combine(Folder, "three_optimized.jpg")
        ' This is plain text, not an image, so it can only still read "existing" if No skipped the
        ' file.
        File.WriteAllText(Dest, "existing")
        Dim Asked As String = Nothing
        Using Main As New frmMain
            ' The answer is set up before the call, because OptimizeFiles blocks in ShowDialog and
            ' the timer must fire inside the dialog's loop.
            Answer(Of frmOverwrite)("File Already Exists", Sub(Prompt)
                                                               Asked = Prompt.LabelOrigFile.Text & "|" & Prompt.LabelDestFile.Text & "|" & Prompt.LabelEndMessage.Text
                                                               Prompt.cmdNo.PerformClick()
                                                           End Sub)
            Assert.Equal(0, Main.OptimizeFiles({Orig}))
            Assert.Equal("three.jpg|three_optimized.jpg|File three_optimized.jpg already exists. Would you like to overwrite this file?", Asked)
            Assert.Equal("existing", File.ReadAllText(Dest))

            ' A new answer is needed because the first timer disposed itself after answering once.
            Answer(Of frmOverwrite)("File Already Exists", Sub(Prompt) Prompt.cmdYes.PerformClick())
            Assert.Equal(1, Main.OptimizeFiles({Orig}))
        End Using
        ' Loading succeeds as JPEG only if Yes replaced the text file.
        Using Img As Image = Image.FromFile(Dest)
            Assert.Equal(ImageFormat.Jpeg, Img.RawFormat)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub
End Class
