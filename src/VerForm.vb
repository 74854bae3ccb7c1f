Imports System.Windows.Forms

Public Class VerForm

    Private Sub VerForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Timer1.Enabled = True


        Me.VERSION.Text = My.Application.Info.ProductName & " v" & My.Application.Info.Version.ToString

    End Sub

    Private Sub VerForm_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosed

        Me.Timer1.Enabled = False
        ' A later showing then scrolls from the right edge.
        Me.Credit.Location = New Point(280, Me.Credit.Location.Y)

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Me.Credit.Location = New Point(Me.Credit.Location.X - 1, Me.Credit.Location.Y)

        ' Wraps once the label is fully off the left edge plus a 100-pixel gap: at width 323,
        ' below X -423. It restarts at 280, the client width.
        If Me.Credit.Location.X < 0 - Me.Credit.Width - 100 Then
            Me.Credit.Location = New Point(280, Me.Credit.Location.Y)
        End If
      
    End Sub
End Class
