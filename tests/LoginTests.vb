Public Class LoginTests
    ''' <summary>
    ''' NewAppData must run before the form is constructed, because the form keeps its INI file
    ''' under appdata.
    ''' </summary>
    Private Shared Function NewForm(ByVal id As String, ByVal password As String) As MainForm
        NewAppData()
        Dim Form As New MainForm()
        Form.Show()
        Find(Of TextBox)(Form, "ID").Text = id
        Find(Of MaskedTextBox)(Form, "PASS").Text = password
        Return Form
    End Function

    <Fact>
    Sub KnownAccountLogsInAndLoginAgainFindsItDone()
        Using Server As Portal.Portal = NewPortal("student1", "pass1234"), Form As MainForm = NewForm("student1", "pass1234")
            Dim Login As Button = Find(Of Button)(Form, "LoginButton")
            ' Answering No to the success box keeps the form open, with Close now its default
            ' button.
            Assert.Equal({"ログイン成功 / ログイン成功"}, Answering(Form, DialogResult.No, AddressOf Login.PerformClick))
            Assert.True(Form.Visible)
            Assert.Same(Find(Of Button)(Form, "CloseButton"), Form.AcceptButton)
            Assert.Contains("127.0.0.1", Server.LoggedIn)

            ' Once this client is logged in, the check URL answers 200 instead of redirecting, so
            ' no login URL is found.
            Assert.Equal({"ログイン済みか接続不可 / ログインURL取得失敗"}, Answering(Form, DialogResult.OK, AddressOf Login.PerformClick))
        End Using
    End Sub

    <Fact>
    Sub WrongPasswordIsRefused()
        Using Server As Portal.Portal = NewPortal("student1", "pass1234"), Form As MainForm = NewForm("student1", "wrong")
            Dim Seen As List(Of String) = Answering(Form, DialogResult.OK, AddressOf Find(Of Button)(Form, "LoginButton").PerformClick)
            Assert.EndsWith(" / ログイン失敗", Assert.Single(Seen))
            Assert.Empty(Server.LoggedIn)
        End Using
    End Sub

    <Fact>
    Sub EmptyFieldsAreRefusedWithoutARequest()
        ' Nothing listens on port 1, so these cases must be refused before any request goes out.
        PointSettingsAt("http://127.0.0.1:1/", "http://127.0.0.1:1/login")
        Using Form As MainForm = NewForm("", "pass1234")
            Assert.Equal({"名大ID未入力 / ネットワーク状況確認中"}, Answering(Form, DialogResult.OK, AddressOf Find(Of Button)(Form, "LoginButton").PerformClick))
        End Using
        Using Form As MainForm = NewForm("student1", "")
            Assert.Equal({"パスワード未入力 / ネットワーク状況確認中"}, Answering(Form, DialogResult.OK, AddressOf Find(Of Button)(Form, "LoginButton").PerformClick))
        End Using
    End Sub

    <Fact>
    Sub SavedAutoLoginLogsInAtStartAndYesCloses()
        Using Server As Portal.Portal = NewPortal("student1", "pass1234")
            Using Form As MainForm = NewForm("student1", "pass1234")
                Find(Of CheckBox)(Form, "SaveSTATE").Checked = True
                Find(Of CheckBox)(Form, "AutoLOGIN").Checked = True
            End Using
            Dim Again As New MainForm()
            Assert.Equal({"ログイン成功 / ログイン成功"}, Answering(Again, DialogResult.Yes, AddressOf Again.Show))
            Assert.Contains("127.0.0.1", Server.LoggedIn)
            Assert.True(Again.IsDisposed)
        End Using
    End Sub
End Class
