' The help window that HELP (Button2) shows and hides: the program's help text from Help.oat.
Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents RTF1 As New RichTextBox

    Public Sub New()
        Me.Text = "Help"
        Me.ClientSize = New Size(600, 500)
        Me.ShowInTaskbar = False
        RTF1.Dock = DockStyle.Fill
        RTF1.ReadOnly = True
        Me.Controls.Add(RTF1)
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Help.oat is read from the program's own folder, not the working directory, with the
            ' system's default code page; any exception while opening or reading it leaves the
            ' missing-file message in the box instead.
            Dim sr As New IO.StreamReader(Application.StartupPath & "\Help.oat", System.Text.Encoding.Default)
            RTF1.Text = sr.ReadToEnd
            sr.Close()
        Catch
            RTF1.Text = "Help.oat is missing"
        End Try
    End Sub

    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close by the user is turned into hiding, so the same instance, with its text
        ' already loaded, is shown again next time; closes for other reasons go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Visible = False
        End If
    End Sub
End Class
