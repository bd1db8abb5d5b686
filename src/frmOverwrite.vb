' Records a Yes or No button press in a public flag, then closes the form; callers can read the
' flag after it closes.
Option Explicit On
Imports System.Windows.Forms
Public Class frmOverwrite
    ''' <summary>
    ''' Starts as False, so closing the form without pressing either button reads as No.
    ''' </summary>
    Public AnsweredYes As Boolean
    Private Sub cmdYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdYes.Click
        AnsweredYes = True
        Me.Close()
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        AnsweredYes = False
        Me.Close()
    End Sub
End Class
