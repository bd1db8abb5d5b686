''' <summary>
''' Serves as an About dialog that doubles as a registration prompt: a key typed into TextBox1 is
''' trimmed and compared case-insensitively with a hard-coded key, and a match is stored under the
''' "JPEG"/"rg"/"cd" setting. CheckCode runs on Enter or OK and reports the result, while
''' CheckB4Close silently stores a matching key on cancel or close. UpdateForm reads the stored
''' setting and, on a match, hides the registration controls and shrinks the window.
''' </summary>
Public Class frmAbout
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.bluefieldlabs.example/")
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only input does nothing, so Enter on an empty box shows no error.
    ''' </summary>
    Private Sub CheckCode()
        If TextBox1.Text.Trim <> "" Then
            If TextBox1.Text.Trim.ToLower = "JpEg719".ToString.ToLower Then
                SaveSetting("JPEG", "rg", "cd", "JpEg719")
                MsgBox("Product successfully registered", MsgBoxStyle.Information, "Product Registered")
                UpdateForm()
                Me.Close()
            Else
                MsgBox("Incorrect License Key", MsgBoxStyle.Critical, "Error")
                TextBox1.Select()
            End If
        End If
    End Sub
    Public Sub UpdateForm()
        TextBox1.Text = ""
        ' A missing setting returns the empty default, which never matches, so the trial layout
        ' stays.
        If GetSetting("JPEG", "rg", "cd", "").ToLower = "JpEg719".ToString.ToLower Then
            LabelTrial1.Visible = False
            LinkLabel2.Visible = False
            Label3.Visible = False
            TextBox1.Visible = False

            ' Puts Panel3 50 pixels below Panel1 and stacks Panel4 directly under it, closing the
            ' gap left by the hidden controls.
            Panel3.Top = Panel1.Top + Panel1.Height + 50
            Panel4.Top = Panel1.Top + Panel1.Height + 50 + Panel3.Height

            cmdCancel.Visible = False
            ' Keeps the border and title bar height: Height 400 with client 360 and Panel4 ending
            ' at 300 gives 400-360+300=340.
            Me.Height = Me.Height - Me.ClientRectangle.Height + Panel4.Top + Panel4.Height
        End If
    End Sub
    ''' <summary>
    ''' FormClosing also calls this, so a correct key left in the box is saved on any close, with no
    ''' message.
    ''' </summary>
    Private Sub CheckB4Close()
        If TextBox1.Text.Trim.ToLower = "JpEg719".ToString.ToLower Then
            SaveSetting("JPEG", "rg", "cd", "JpEg719")
        End If
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            CheckCode()
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        CheckB4Close()
        Me.Close()
    End Sub

    Private Sub frmAbout_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.TextBox1.Select()
    End Sub

    Private Sub frmAbout_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckB4Close()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About JPEG Optimizer Pro"
        Label1.Text = "JPEG Optimizer Pro V1.2.2"
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        If TextBox1.Visible = False Or TextBox1.Text = "" Then
            Me.Close()
        End If
        CheckCode()
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("https://sites.fastspring.com/bluefieldlabs/instant/jpegoptimizerpro")
    End Sub

End Class
