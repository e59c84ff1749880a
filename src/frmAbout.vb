Imports TALNOREL_ClassLibrary
Public Class frmAbout
    ''' <summary>
    ''' The caller must set both fields before showing the form, because Load reads them once to
    ''' place it.
    ''' </summary>
    Public LocationXLink As Integer         '表示位置X（呼び出し元のヘルプメニュー位置）
    Public LocationYLink As Integer         '表示位置Y

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(LocationXLink, LocationYLink)
        Label1.Text = My.Application.Info.Title
        Label2.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub frmAbout_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Fills the client area from BaseMiddleColor at the top, through BaseLightColor, to the
        ' system control color at the bottom, on every repaint.
        Call New Gradation().ControlGradation(Me, e.Graphics, BaseMiddleColor, BaseLightColor, SystemColors.Control, 3)
    End Sub

    Private Sub OKBtn_Click(sender As Object, e As EventArgs) Handles OKBtn.Click
        Me.Close()
    End Sub
End Class
