Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO

Public Class MainForm
    ' iniファイル書き込み関数
    <DllImport("KERNEL32.DLL")> _
    Public Shared Function WritePrivateProfileString _
      (ByVal lpAppName As String, ByVal lpKeyName As String, _
       ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function

    ' iniファイル読み込み関数（文字列）
    <DllImport("KERNEL32.DLL", CharSet:=CharSet.Auto)> _
    Public Shared Function GetPrivateProfileString _
      (ByVal lpAppName As String, ByVal lpKeyName As String, _
       ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, _
       ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    ' iniファイル読み込み関数（数値）
    <DllImport("KERNEL32.DLL", CharSet:=CharSet.Auto)> _
    Public Shared Function GetPrivateProfileInt _
      (ByVal lpAppName As String, ByVal lpKeyName As String, _
       ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    End Function

    ' ネットワーク接続状態の取得
    <DllImport("wininet.dll")> _
    Public Shared Function InternetGetConnectedState(ByRef lpdwFlags As Integer, ByVal dwReserved As Integer) As Boolean
    End Function

    ''' <summary>
    ''' SaveDir comes from the APPDATA environment variable. Joined with SaveFileName, it gives the
    ''' single ini path that is shown in PATH, written by SaveFile, read by LoadFile and deleted
    ''' when SaveSTATE is unchecked.
    ''' </summary>
    Dim SaveDir As String = Environ("appdata") & "\telriria\"    ' iniファイル保存フォルダ
    Dim SaveFileName As String = "telriria.ini"    ' iniファイル名
    ''' <summary>
    ''' Set to 1 while LoadFile fills the controls, so the change handlers skip CheckState.
    ''' Otherwise, loading ID before PASS would run CheckState with PASS still empty and uncheck
    ''' AutoLOGIN.
    ''' </summary>
    Dim FileLoadingFlag As Integer = 0

    ''' <summary>
    ''' Auto login needs all three: the ini existed (LoadFile returned 0), AutoLOGIN came back
    ''' checked, and a connection is reported. Show comes first so the status text and progress set
    ''' by GoLogin are visible.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.PATH.Text = SaveDir & SaveFileName
        ' 保存ファイルから読み込み
        If Me.LoadFile = 0 Then
            ' 自動立ち上げが望ましい場合
            If Me.AutoLOGIN.Checked = True Then
                ' メニュー画面立ち上げ
                Me.Show()
                ' ネットワークに接続されている場合
                If Me.CheckConnection = 0 Then
                    ' The handler takes no sender or event arguments, so it can be called directly
                    ' here as well as from the button.
                    LoginButton_Click()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' GoLogin returns 0 when the user chose to exit, so the form closes. It returns 1 when the
    ''' user stays, and Enter then maps to CloseButton. On failure (-1), Enter maps back to
    ''' LoginButton for a retry. InitWindow then turns Timer1 back on, because GoLogin disabled it.
    ''' </summary>
    Private Sub LoginButton_Click() Handles LoginButton.Click
        ' データ入力チェック
        If Me.CheckDataAsk <> 0 Then
            ' No network request is made when ID or PASS is empty; CheckDataAsk has already shown
            ' the message.
            Exit Sub
        End If
        ' ログイン
        Select Case GoLogin(Me.ID.Text, Me.PASS.Text)
            Case 0
                Me.Close()
            Case 1
                Me.AcceptButton = Me.CloseButton
            Case Else
                Me.AcceptButton = Me.LoginButton
        End Select
        ' 初期化
        Me.InitWindow()
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub nuwnetlogo_Click(sender As Object, e As EventArgs) Handles nuwnetlogo.Click
        VerForm.ShowDialog()
    End Sub

    Private Sub ID_TextChanged(sender As Object, e As EventArgs) Handles ID.TextChanged
        If FileLoadingFlag = 0 Then
            ' 入力チェック
            Me.CheckState()
        End If
    End Sub

    Private Sub PASS_TextChanged(sender As Object, e As EventArgs) Handles PASS.TextChanged
        If FileLoadingFlag = 0 Then
            ' 入力チェック
            Me.CheckState()
        End If
    End Sub

    ''' <summary>
    ''' Unchecking SaveSTATE deletes the ini so no credentials remain. Checking it leads CheckState
    ''' to lock the fields and call SaveFile.
    ''' </summary>
    Private Sub SaveSTATE_CheckedChanged(sender As Object, e As EventArgs) Handles SaveSTATE.CheckedChanged
        If FileLoadingFlag = 0 Then
            ' 入力チェック
            Me.CheckState()
            ' ファイル削除
            If SaveSTATE.Checked = False Then
                My.Computer.FileSystem.DeleteFile(SaveDir & SaveFileName)
            End If
        End If
    End Sub

    Private Sub AutoLOGIN_CheckedChanged(sender As Object, e As EventArgs) Handles AutoLOGIN.CheckedChanged
        If FileLoadingFlag = 0 Then
            ' 入力チェック
            Me.CheckState()
        End If
    End Sub

    ''' <summary>
    ''' Polls connectivity; LoginButton is usable only while a connection is reported. GoLogin stops
    ''' this timer so the tick cannot overwrite its progress text.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' ネットワークに接続されている場合
        If CheckConnection() = 0 Then
            Me.ToolStripStatusLabel1.Text = "インターネット接続済"
            Me.StatusIcon.Image = My.Resources.NetworkActive
            Me.LoginButton.Enabled = True
        Else
            Me.ToolStripStatusLabel1.Text = "インターネット未接続"
            Me.StatusIcon.Image = My.Resources.NetworkDisable
            Me.LoginButton.Enabled = False
        End If
    End Sub

    Private Sub SaveFile()
        ' With this in effect, a failing step such as creating the folder does not raise, and the
        ' remaining writes are still attempted.
        On Error Resume Next
        ' Keys go to section LoginInfo (ID, PASS) and StateInfo (SaveSTATE, AutoLOGIN). CInt(True)
        ' is -1 in VB, so Math.Abs stores 1 or 0, which LoadFile turns back into a Boolean with
        ' GetPrivateProfileInt and CBool.
        If Me.SaveSTATE.Checked = True Then
            ' 設定保存フォルダがない場合，新規作成
            If Not Directory.Exists(SaveDir) Then
                MkDir(SaveDir)
            End If

            ' パスワード暗号化
            Dim Encrypt As New Encrypt.Simple3Des("hogepiyo")
            ' Only the encrypted password is written. LoadFile decrypts with a Simple3Des built
            ' from the same key string, so the two keys must stay identical.
            Dim PASS_Encrypt As String = Encrypt.EncryptData(Me.PASS.Text)
            ' ファイル生成（ID）
            WritePrivateProfileString("LoginInfo", "ID", Me.ID.Text, SaveDir & SaveFileName)
            ' ファイル生成（PASSWORD）
            WritePrivateProfileString("LoginInfo", "PASS", PASS_Encrypt, SaveDir & SaveFileName)
            ' ファイル生成（STATE_保存有無）
            WritePrivateProfileString("StateInfo", "SaveSTATE", Math.Abs(CInt(Me.SaveSTATE.Checked)), SaveDir & SaveFileName)
            ' ファイル生成（AUTOLOGIN_起動時ログイン有無）
            WritePrivateProfileString("StateInfo", "AutoLOGIN", Math.Abs(CInt(Me.AutoLOGIN.Checked)), SaveDir & SaveFileName)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 after loading an existing ini, otherwise -1. CheckState runs in both cases, after
    ''' the flag is cleared, so control states match the loaded values. If SaveSTATE was loaded as
    ''' checked, the file is also rewritten.
    ''' </summary>
    Private Function LoadFile()
        Dim ReturnValue

        ' 設定保存ファイルがある場合
        If File.Exists(SaveDir & SaveFileName) Then
            FileLoadingFlag = 1
            ' ファイル読み込み（ID）
            Dim IDBuffer As New StringBuilder(11)
            ' The size 11 includes the terminating null, so at most 10 characters of a stored ID
            ' are returned; a longer value is cut off.
            GetPrivateProfileString("LoginInfo", "ID", "", IDBuffer, 11, SaveDir & SaveFileName)
            Me.ID.Text = IDBuffer.ToString
            ' ファイル読み込み（PASS）
            Dim PASSBuffer As New StringBuilder(100)
            ' The encrypted password is read into a 100-character buffer, so longer stored text
            ' would be truncated before decryption.
            GetPrivateProfileString("LoginInfo", "PASS", "", PASSBuffer, 100, SaveDir & SaveFileName)
            Dim Encrypt As New Encrypt.Simple3Des("hogepiyo")
            Me.PASS.Text = Encrypt.DecryptData(PASSBuffer.ToString)
            ' ファイル読み込み（STATE_保存有無）
            Me.SaveSTATE.Checked = CBool(GetPrivateProfileInt("StateInfo", "SaveSTATE", 0, SaveDir & SaveFileName))
            ' ファイル読み込み（STATE_起動時ログイン有無）
            Me.AutoLOGIN.Checked = CBool(GetPrivateProfileInt("StateInfo", "AutoLOGIN", 0, SaveDir & SaveFileName))
            FileLoadingFlag = 0
            ReturnValue = 0
        Else
            ReturnValue = -1
        End If

        ' 入力チェック
        Me.CheckState()

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Returns 0 when InternetGetConnectedState reports a connection and 1 otherwise; the flags it
    ''' outputs are not inspected.
    ''' </summary>
    Private Function CheckConnection()
        Dim Flags As Integer, ReturnValue As Integer = 0

        ' インターネット接続が確立していない場合
        If Not InternetGetConnectedState(Flags, 0) Then
            ReturnValue = 1
        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Checks ID before PASS and reports only the first empty one, returning -1; 0 means both are
    ''' filled. In VB, an empty string compares equal to Nothing.
    ''' </summary>
    Private Function CheckDataAsk()
        Dim ReturnValue

        ' 名大データの入力確認
        If Me.ID.Text = Nothing Then
            MsgBox("名大IDを入力してください。", MsgBoxStyle.Critical, "名大ID未入力")
            ReturnValue = -1
        ElseIf Me.PASS.Text = Nothing Then
            MsgBox("パスワードを入力してください。", MsgBoxStyle.Critical, "パスワード未入力")
            ReturnValue = -1
        Else
            ReturnValue = 0
        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Makes three synchronous requests. First, CheckURL without redirects must answer 302, meaning
    ''' not yet logged in, and its Location gives the NAS address and port. Next, LoginURL is sent
    ''' those values with the ID and password. Finally, CheckURL must now answer 200. Returns -1 on
    ''' failure, or 0 or 1 from the final Yes/No question.
    ''' </summary>
    Private Function GoLogin(ByVal ID As String, ByVal PASS As String)
        Me.Timer1.Enabled = False
        Me.ProgressBar1.Style = ProgressBarStyle.Blocks

        ' COM errors from the request object do not raise from here on; execution continues at the
        ' next statement.
        On Error Resume Next
        Dim ReturnValue, URLParts, Query, NASip, NASpo, winHttp1, LoginPageURL

        winHttp1 = CreateObject("WinHttp.WinHttpRequest.5.1")

        ' ログインページURL取得開始
        Me.ToolStripStatusLabel1.Text = "ログインURL取得中"
        Me.ProgressBar1.Value = 20
        Me.Refresh()
        winHttp1.Option(6) = False '自動リダイレクト無効
        winHttp1.Open("GET", My.Settings.CheckURL, False)
        winHttp1.Send()
        ' Any other status, including 200 when a session is already active, is treated as failure.
        If winHttp1.Status <> 302 Then
            Me.ToolStripStatusLabel1.Text = "ログインURL取得失敗"
            Me.Refresh()
            MsgBox("既にログインされているか、接続できませんでした。", MsgBoxStyle.Critical, "ログイン済みか接続不可")
            ReturnValue = -1
            Return ReturnValue
        End If
        ' ログインページURL取得終了，及び，URL解析開始
        LoginPageURL = winHttp1.GetResponseHeader("Location")
        Me.ToolStripStatusLabel1.Text = "ログインURL解析中"
        Me.ProgressBar1.Value = 40
        Me.Refresh()
        URLParts = Split(LoginPageURL, "?")
        Query = Split(URLParts(1), "&")
        NASip = Split(Query(0), "=")
        NASpo = Split(Query(1), "=")
        If NASip(0) <> "NASip" Or NASpo(0) <> "NASpo" Then
            ' ログインURL解析終了
            Me.ToolStripStatusLabel1.Text = "ログインURL解析失敗"
            Me.Refresh()
            MsgBox("ログインページのURLが期待されたものと異なります。" & vbCrLf & "このプログラムは使用できません。", MsgBoxStyle.Critical, "URL不正")
            ReturnValue = -1
            Return ReturnValue
        End If
        ' The login request uses a fresh object with default options, so redirects are not turned
        ' off for it.
        winHttp1 = CreateObject("WinHttp.WinHttpRequest.5.1")

        ' ログイン実行開始
        Me.ToolStripStatusLabel1.Text = "ログイン中"
        Me.ProgressBar1.Value = 60
        Me.Refresh()
        winHttp1.Open("GET", My.Settings.LoginURL & "?NASip=" & NASip(1) & "&NASpo=" & NASpo(1) & "&username=" & ID & "&password=" & PASS, False)
        winHttp1.Send()
        ' ログイン実行終了
        Me.ToolStripStatusLabel1.Text = "ログイン中確認"
        Me.ProgressBar1.Value = 80
        ' Redirects are turned off again for the check, so a 302 back to the login page counts as
        ' failure rather than being followed to a 200.
        winHttp1.Option(6) = False '自動リダイレクト無効
        winHttp1.Open("GET", My.Settings.CheckURL, False)
        winHttp1.Send()
        ' ログイン確認
        If winHttp1.Status <> 200 Then
            ' ログイン失敗の場合
            Me.ToolStripStatusLabel1.Text = "ログイン失敗"
            Me.Refresh()
            MsgBox("ログインに失敗しました。" & vbCrLf & "名大IDかパスワードが異なる可能性があります。", MsgBoxStyle.OkOnly)
            ReturnValue = -1
            Return ReturnValue
        End If
        ' ログイン成功の場合
        Me.ToolStripStatusLabel1.Text = "ログイン成功"
        Me.ProgressBar1.Value = 100
        Me.Refresh()
        ' Yes returns 0, so the caller closes the form; No returns 1, so it stays open.
        Dim MyResult As MsgBoxResult = MsgBox(winHttp1.Status & " " & winHttp1.StatusText & vbCrLf & "logged in NAS = " & NASip(1) & ":" & NASpo(1) & vbCrLf & vbCrLf & "プログラムを終了しますか？", MsgBoxStyle.YesNo, "ログイン成功")
        ' 終了する場合
        If MyResult = MsgBoxResult.Yes Then
            ReturnValue = 0
        ElseIf MyResult = MsgBoxResult.No Then
            ReturnValue = 1
        End If

        Return ReturnValue
    End Function


    ''' <summary>
    ''' Returns the window to its idle state after a login attempt: the progress is reset, the
    ''' marquee runs, and the timer resumes polling.
    ''' </summary>
    Private Sub InitWindow()
        ' 各コントロールの初期化
        Me.ToolStripStatusLabel1.Text = "ネットワーク状況確認中"
        Me.StatusIcon.Image = My.Resources.NetworkActive
        Me.ProgressBar1.Value = 0
        Me.Timer1.Enabled = True
        Me.ProgressBar1.Style = ProgressBarStyle.Marquee
    End Sub

    ''' <summary>
    ''' Enforces these rules: AutoLOGIN can be checked only when both fields are filled and
    ''' SaveSTATE is checked. While SaveSTATE is checked, ID and PASS are locked and the ini is
    ''' rewritten on every call.
    ''' </summary>
    Private Sub CheckState()
        ' ID，パスワードが未入力の場合
        If Me.ID.Text = Nothing Or Me.PASS.Text = Nothing Then
            Me.SaveSTATE.Enabled = False
            Me.AutoLOGIN.Enabled = False
            Me.AutoLOGIN.Checked = False
            ' ID，パスワードが入力されている場合
        Else
            Me.SaveSTATE.Enabled = True
            If Me.PASS.Text = Nothing Or Me.SaveSTATE.Checked = False Then
                Me.AutoLOGIN.Enabled = False
                Me.AutoLOGIN.Checked = False
            Else
                Me.AutoLOGIN.Enabled = True
            End If

            ' 状態保存が有効な場合
            If Me.SaveSTATE.Checked = True Then
                Me.ID.Enabled = False
                Me.PASS.Enabled = False
                Me.SaveFile()
            Else
                Me.ID.Enabled = True
                Me.PASS.Enabled = True
            End If
        End If
    End Sub
End Class
