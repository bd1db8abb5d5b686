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

    Private Function IsRegistered() As Boolean
        Return GetSetting("JPEG", "rg", "cd", "").ToLower = "JpEg719".ToString.ToLower
    End Function

    ''' <summary>
    ''' The trial lasts 30 days from the first start, whose date is stored the first time it is asked for.
    ''' </summary>
    Private Function DaysLeft() As Integer
        If GetSetting("JPEG", "rg", "fs", "") = "" Then
            SaveSetting("JPEG", "rg", "fs", Today.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
        End If
        Dim FirstStart As Date = Date.ParseExact(GetSetting("JPEG", "rg", "fs"), "yyyy-MM-dd", CultureInfo.InvariantCulture)
        Return Math.Max(0, 30 - (Today - FirstStart).Days)
    End Function

    ''' <summary>
    ''' Shows frmAbout with the days left; an unregistered copy with none left ends when it closes.
    ''' </summary>
    Private Sub ShowAbout()
        Using About As New frmAbout
            If IsRegistered() Then
                About.LabelDaysLeft.Text = "This copy is registered."
            Else
                About.LabelDaysLeft.Text = DaysLeft() & " Days Left"
            End If
            About.UpdateForm()
            About.ShowDialog()
        End Using
        If Not IsRegistered() AndAlso DaysLeft() = 0 Then
            MsgBox("The trial period has expired.", MsgBoxStyle.Exclamation, "Trial Expired")
            Me.Close()
        End If
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not IsRegistered() Then
            ShowAbout()
        End If
    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
        ShowAbout()
    End Sub

    Private Sub cmdOptimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptimize.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LabelResult.Text = OptimizeFiles(OpenFileDialog1.FileNames) & " file(s) optimized"
        End If
    End Sub
End Class
