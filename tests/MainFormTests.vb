Public Class MainFormTests
    <Fact>
    Sub StatusFollowsInternetGetConnectedState()
        Using Form As New MainForm()
            Form.Show()
            Dim Before As Drawing.Image = Find(Of PictureBox)(Form, "StatusIcon").Image
            Pump(1500)
            Dim Connected As Boolean = MainForm.InternetGetConnectedState(0, 0)
            Assert.Equal(If(Connected, "インターネット接続済", "インターネット未接続"), Find(Of StatusStrip)(Form, "StatusStrip1").Items(0).Text)
            Assert.Equal(Connected, Find(Of Button)(Form, "LoginButton").Enabled)
            Assert.NotSame(Before, Find(Of PictureBox)(Form, "StatusIcon").Image)
        End Using
    End Sub
End Class
