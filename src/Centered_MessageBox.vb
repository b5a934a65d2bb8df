' While it lives, a message box shown for the owner is centred over the owner. It watches the
' program's open forms from a timer that keeps running inside the box's modal loop, and moves
' the first new one, so it needs no Windows hooks.
Public Class Centered_MessageBox
    Implements IDisposable

    Private ReadOnly owner As Form
    Private ReadOnly known As New List(Of Form)
    Private WithEvents Timer1 As New Timer With {.Interval = 10}

    Public Sub New(ByVal owner As Form)
        Me.owner = owner
        For Each f As Form In Application.OpenForms
            known.Add(f)
        Next
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        For Each f As Form In Application.OpenForms
            If Not known.Contains(f) And f.Visible Then
                Timer1.Stop()
                f.Location = New Point(owner.Left + (owner.Width - f.Width) / 2, owner.Top + (owner.Height - f.Height) / 2)
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer1.Dispose()
    End Sub
End Class
