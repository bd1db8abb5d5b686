' The forms share one display and the program's settings, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Windows
    ''' <summary>
    ''' Answers the next window with this title from inside its own message loop, as a user would,
    ''' so a modal window or message box that the code under test opens does not wait forever.
    ''' </summary>
    Friend Function Answer(Of T As Form)(ByVal Title As String, ByVal Action As Action(Of T)) As Timer
        Dim Tick As New Timer With {.Interval = 50}
        AddHandler Tick.Tick, Sub()
                                  For Each Open As Form In Application.OpenForms
                                      If Open.Visible AndAlso Open.Text = Title Then
                                          Tick.Dispose()
                                          Action(DirectCast(Open, T))
                                          Exit For
                                      End If
                                  Next
                              End Sub
        Tick.Start()
        Return Tick
    End Function

    ''' <summary>
    ''' Removes the program's settings, so a test starts as a fresh, unregistered copy and leaves none behind.
    ''' </summary>
    Friend Sub ClearSettings()
        If GetAllSettings("JPEG", "rg") IsNot Nothing Then DeleteSetting("JPEG")
    End Sub
End Module
