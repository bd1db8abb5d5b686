Public Class frmMain
    ''' <summary>
    ''' Saves each file again at the chosen quality as name_optimized.jpg beside it and returns how
    ''' many were written. Where that file exists, the user is asked first, and No skips the file.
    ''' </summary>
    Public Function OptimizeFiles(ByVal FileNames() As String) As Integer
        Dim Codec As ImageCodecInfo = Array.Find(ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
        Dim Params As New EncoderParameters(1)
        Params.Param(0) = New EncoderParameter(Encoder.Quality, CLng(NumericQuality.Value))
        Dim Written As Integer = 0
        For Each OrigFile As String In FileNames
            Dim DestFile As String = Path.Combine(Path.GetDirectoryName(OrigFile), Path.GetFileNameWithoutExtension(OrigFile) & "_optimized.jpg")
            If File.Exists(DestFile) Then
                Using Prompt As New frmOverwrite
                    Prompt.LabelOrigFile.Text = Path.GetFileName(OrigFile)
                    Prompt.LabelDestFile.Text = Path.GetFileName(DestFile)
                    Prompt.LabelEndMessage.Text = Prompt.LabelEndMessage.Text.Replace("xxx", Path.GetFileName(DestFile))
                    Prompt.ShowDialog()
                    If Not Prompt.AnsweredYes Then Continue For
                End Using
            End If
            Using Img As Image = Image.FromFile(OrigFile)
                Img.Save(DestFile, Codec, Params)
            End Using
            Written += 1
        Next
        Return Written
    End Function

    Private Sub cmdOptimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptimize.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LabelResult.Text = OptimizeFiles(OpenFileDialog1.FileNames) & " file(s) optimized"
        End If
    End Sub
End Class
