Imports System.Reflection

Public Class VerFormTests
    <Fact>
    Sub ShowsVersionScrollsCreditAndClosesOnPictureClick()
        Dim Taldavo As Assembly = GetType(VerForm).Assembly
        Using Form As New VerForm()
            Form.Show()
            Dim Credit As Label = Find(Of Label)(Form, "Credit")
            Dim Start As Integer = Credit.Left
            ' Half a second of pumping lets the form move the credit label left from where it
            ' started.
            Pump(500)
            Dim Product As String = Taldavo.GetCustomAttribute(Of AssemblyProductAttribute)().Product
            Assert.Equal(Product & " v" & Taldavo.GetName().Version.ToString(), Find(Of Label)(Form, "VERSION").Text)
            Assert.True(Credit.Left < Start)

            Dim Picture As PictureBox = Find(Of PictureBox)(Form, "PictureBox1")
            ' OnClick is protected, so reflection calls it to raise the picture's Click event as a
            ' real click would.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Picture, {EventArgs.Empty})
            Pump(100)
            ' The click hides the form without disposing it, so its label can still be inspected.
            Assert.False(Form.Visible)
            ' Shown again, the credit starts from the right edge.
            Assert.Equal(280, Credit.Left)
        End Using
    End Sub
End Class
