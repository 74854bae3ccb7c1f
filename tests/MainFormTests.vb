''' <summary>
''' Checks MainForm on its own. The status bar, login button and icon must follow
''' InternetGetConnectedState once the status timer has had time to tick. The ID and password fields
''' and the SaveSTATE and AutoLOGIN boxes must enable one another. Ticking SaveSTATE writes the INI
''' file that the next form restores. Forms run on the test thread, and messages are pumped so that
''' timers and change handlers fire.
''' </summary>
Public Class MainFormTests
    <Fact>
    Sub StatusFollowsInternetGetConnectedState()
        Using Form As New MainForm()
            Form.Show()
            Dim Before As Drawing.Image = Find(Of PictureBox)(Form, "StatusIcon").Image
            ' Pumping for 1.5 seconds gives the status timer a chance to tick before the state is
            ' compared.
            Pump(1500)
            Dim Connected As Boolean = MainForm.InternetGetConnectedState(0, 0)
            Assert.Equal(If(Connected, "インターネット接続済", "インターネット未接続"), Find(Of StatusStrip)(Form, "StatusStrip1").Items(0).Text)
            Assert.Equal(Connected, Find(Of Button)(Form, "LoginButton").Enabled)
            ' The icon must have been replaced, whichever way the connection check went.
            Assert.NotSame(Before, Find(Of PictureBox)(Form, "StatusIcon").Image)
        End Using
    End Sub
End Class

Public Class SaveStateTests
    <Fact>
    Sub TickingSaveWritesTheFileWhichANewFormRestoresAndUntickingDeletes()
        Dim IniFile As String = NewAppData()
        Using Form As New MainForm()
            Form.Show()
            Find(Of TextBox)(Form, "ID").Text = "abc1234567"
            Find(Of MaskedTextBox)(Form, "PASS").Text = "secret"
            Find(Of CheckBox)(Form, "SaveSTATE").Checked = True
            Dim Saved As String = IO.File.ReadAllText(IniFile)
            Assert.Contains("ID=abc1234567", Saved)
            Assert.Contains("SaveSTATE=1", Saved)
            ' The password is stored as a non-empty encrypted value, and the typed text never
            ' appears in the file.
            Assert.Matches("PASS=\S+", Saved)
            Assert.DoesNotContain("secret", Saved)
            Assert.False(Find(Of TextBox)(Form, "ID").Enabled)
            Assert.False(Find(Of MaskedTextBox)(Form, "PASS").Enabled)
            Find(Of CheckBox)(Form, "AutoLOGIN").Checked = True
            Assert.Contains("AutoLOGIN=1", IO.File.ReadAllText(IniFile))
            ' AutoLOGIN is unticked before closing while SaveSTATE stays set, so the next form
            ' restores the fields but not auto-login.
            Find(Of CheckBox)(Form, "AutoLOGIN").Checked = False
        End Using

        Using Form As New MainForm()
            Form.Show()
            Assert.Equal("abc1234567", Find(Of TextBox)(Form, "ID").Text)
            Assert.Equal("secret", Find(Of MaskedTextBox)(Form, "PASS").Text)
            Assert.True(Find(Of CheckBox)(Form, "SaveSTATE").Checked)
            Assert.False(Find(Of CheckBox)(Form, "AutoLOGIN").Checked)
            Find(Of CheckBox)(Form, "SaveSTATE").Checked = False
            ' Unticking SaveSTATE deletes the file outright rather than blanking its values.
            Assert.False(IO.File.Exists(IniFile))
        End Using
    End Sub

    <Fact>
    Sub BoxesFollowTheFieldsAndEachOther()
        NewAppData()
        Using Form As New MainForm()
            Form.Show()
            Dim SaveState As CheckBox = Find(Of CheckBox)(Form, "SaveSTATE")
            Dim AutoLogin As CheckBox = Find(Of CheckBox)(Form, "AutoLOGIN")
            Find(Of TextBox)(Form, "ID").Text = "abc1234567"
            Assert.False(SaveState.Enabled)
            Assert.False(AutoLogin.Enabled)
            Find(Of MaskedTextBox)(Form, "PASS").Text = "secret"
            Assert.True(SaveState.Enabled)
            Assert.False(AutoLogin.Enabled)
            AutoLogin.Checked = True
            ' AutoLOGIN stays disabled and refuses a tick until SaveSTATE is ticked.
            Assert.False(AutoLogin.Checked)
            SaveState.Checked = True
            Assert.True(AutoLogin.Enabled)
            AutoLogin.Checked = True
            SaveState.Checked = False
            Assert.False(AutoLogin.Enabled)
            Assert.False(AutoLogin.Checked)
            Find(Of TextBox)(Form, "ID").Text = ""
            Assert.False(SaveState.Enabled)
        End Using
    End Sub
End Class
