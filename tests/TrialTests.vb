''' <summary>
''' Drives frmMain's trial checks through its windows as a user would. Settings are cleared on
''' construction and in Dispose, so each test starts as an unregistered copy. Tests set the
''' first-start date themselves, then start the main window, whose Shown handler opens About. Each
''' modal window is answered by a timer that is set up before the call that blocks. DaysShown and
''' Caption record what the answered windows showed.
''' </summary>
Public Class TrialTests
    Implements IDisposable

    Private Const AboutTitle As String = "About JPEG Optimizer Pro"
    Private DaysShown As String
    Private Caption As String

    Public Sub New()
        ClearSettings()
    End Sub

    ''' <summary>
    ''' Answers the next About window with Try, noting the days left that it shows.
    ''' </summary>
    Private Sub AnswerTry()
        Answer(Of frmAbout)(AboutTitle, Sub(About)
                                            DaysShown = About.LabelDaysLeft.Text
                                            About.cmdCancel.PerformClick()
                                        End Sub)
    End Sub

    ''' <summary>
    ''' Closes the next message box with this caption, noting that it came.
    ''' </summary>
    Private Function AnswerMessage(ByVal Title As String) As Timer
        ' The timer is returned so a caller can dispose it when no box should come.
        Return Answer(Of Form)(Title, Sub(Message)
                                          Caption = Message.Text
                                          Message.Close()
                                      End Sub)
    End Function

    ''' <summary>
    ''' Starts the main window as the program does, answering the About window that it opens with Try.
    ''' </summary>
    Private Function Start() As frmMain
        ' This must come before Show, because the About dialog opened from Shown blocks until it
        ' is answered.
        AnswerTry()
        Dim Main As New frmMain
        Main.Show()
        ' Shown is raised through the message queue, so DoEvents runs the handler and the whole
        ' modal About before Start returns.
        Application.DoEvents()
        Return Main
    End Function

    Private Sub StartedAt(ByVal FirstStart As Date)
        ' This writes the same key and invariant format that DaysLeft parses.
        SaveSetting("JPEG", "rg", "fs", FirstStart.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture))
    End Sub

    <Fact>
    Public Sub FreshCopyShowsThirtyDaysAtStartAndTryLeadsToTheMainWindow()
        Using Main As frmMain = Start()
            ' No date is stored yet, so DaysLeft stores today, giving 30 - 0 = 30.
            Assert.Equal("30 Days Left", DaysShown)
            Assert.True(Main.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ExpiredTrialEndsTheProgramWhenAboutCloses()
        ' 30 - 31 = -1, which Math.Max raises to 0.
        StartedAt(Today.AddDays(-31))
        AnswerMessage("Trial Expired")
        Using Main As frmMain = Start()
            Assert.Equal("0 Days Left", DaysShown)
            Assert.Equal("Trial Expired", Caption)
            Assert.True(Main.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub AboutButtonShowsTheDaysLeft()
        ' 30 - 10 leaves 20 days.
        StartedAt(Today.AddDays(-10))
        Using Main As frmMain = Start()
            ' This is cleared so the check proves the second About ran and did not just keep the
            ' value from Start.
            DaysShown = Nothing
            AnswerTry()
            Main.cmdAbout.PerformClick()
            Assert.Equal("20 Days Left", DaysShown)
            Assert.False(Main.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub WrongKeyIsRefusedAndBlankInputIgnored()
        Using About As New frmAbout
            About.Show()
            AnswerMessage("Error")
            About.TextBox1.Text = "not the key"
            ' Focus starts on the button, so the ActiveControl check can only pass if refusing
            ' moves focus to the text box.
            About.cmdOK.Select()
            About.cmdOK.PerformClick()
            Assert.Equal("Error", Caption)
            Assert.Same(About.TextBox1, About.ActiveControl)
            Assert.Equal("", GetSetting("JPEG", "rg", "cd", ""))

            Caption = Nothing
            ' The Using ends the guard, so an unused timer cannot answer a window in a later test.
            Using Guard As Timer = AnswerMessage("Error")
                About.TextBox1.Text = "   "
                About.cmdOK.PerformClick()
                Application.DoEvents()
            End Using
            Assert.Null(Caption)
            Assert.True(About.Visible)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ClearSettings()
    End Sub
End Class
