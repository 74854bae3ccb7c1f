<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ID = New System.Windows.Forms.TextBox()
        Me.PASS = New System.Windows.Forms.MaskedTextBox()
        Me.SaveSTATE = New System.Windows.Forms.CheckBox()
        Me.AutoLOGIN = New System.Windows.Forms.CheckBox()
        Me.LoginButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PATH = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusIcon = New System.Windows.Forms.PictureBox()
        Me.nuwnetlogo = New System.Windows.Forms.PictureBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.StatusIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuwnetlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(60, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(175, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "自動ログインプログラム"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 18)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "名大ID(&I)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "パスワード(&P)"
        '
        'ID
        '
        Me.ID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ID.Location = New System.Drawing.Point(128, 123)
        Me.ID.MaxLength = 10
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(150, 19)
        Me.ID.TabIndex = 2
        '
        'PASS
        '
        Me.PASS.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.PASS.Location = New System.Drawing.Point(128, 148)
        Me.PASS.Name = "PASS"
        Me.PASS.Size = New System.Drawing.Size(150, 19)
        Me.PASS.TabIndex = 4
        Me.PASS.UseSystemPasswordChar = True
        '
        'SaveSTATE
        '
        Me.SaveSTATE.AutoSize = True
        Me.SaveSTATE.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SaveSTATE.Location = New System.Drawing.Point(12, 180)
        Me.SaveSTATE.Name = "SaveSTATE"
        Me.SaveSTATE.Size = New System.Drawing.Size(105, 22)
        Me.SaveSTATE.TabIndex = 10
        Me.SaveSTATE.Text = "状態を保存(&S)"
        Me.SaveSTATE.UseVisualStyleBackColor = True
        '
        'AutoLOGIN
        '
        Me.AutoLOGIN.AutoSize = True
        Me.AutoLOGIN.Enabled = False
        Me.AutoLOGIN.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AutoLOGIN.Location = New System.Drawing.Point(12, 226)
        Me.AutoLOGIN.Name = "AutoLOGIN"
        Me.AutoLOGIN.Size = New System.Drawing.Size(165, 22)
        Me.AutoLOGIN.TabIndex = 11
        Me.AutoLOGIN.Text = "起動時に自動ログイン(&A)"
        Me.AutoLOGIN.UseVisualStyleBackColor = True
        '
        'LoginButton
        '
        Me.LoginButton.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LoginButton.Location = New System.Drawing.Point(76, 256)
        Me.LoginButton.Name = "LoginButton"
        Me.LoginButton.Size = New System.Drawing.Size(100, 24)
        Me.LoginButton.TabIndex = 20
        Me.LoginButton.Text = "ログイン(&L)"
        Me.LoginButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(182, 256)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(100, 24)
        Me.CloseButton.TabIndex = 21
        Me.CloseButton.Text = "閉じる(&C)"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 205)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 18)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "※保存先："
        '
        'PATH
        '
        Me.PATH.Location = New System.Drawing.Point(78, 204)
        Me.PATH.Name = "PATH"
        Me.PATH.ReadOnly = True
        Me.PATH.Size = New System.Drawing.Size(200, 19)
        Me.PATH.TabIndex = 30
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 289)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(294, 23)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.ToolStripStatusLabel1.Margin = New System.Windows.Forms.Padding(20, 3, 0, 2)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(140, 18)
        Me.ToolStripStatusLabel1.Text = "ネットワーク状況確認中"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'StatusIcon
        '
        Me.StatusIcon.BackColor = System.Drawing.SystemColors.MenuBar
        Me.StatusIcon.Image = My.Resources.Resources.NetworkActive
        Me.StatusIcon.Location = New System.Drawing.Point(4, 293)
        Me.StatusIcon.Margin = New System.Windows.Forms.Padding(2)
        Me.StatusIcon.Name = "StatusIcon"
        Me.StatusIcon.Size = New System.Drawing.Size(16, 16)
        Me.StatusIcon.TabIndex = 12
        Me.StatusIcon.TabStop = False
        '
        'nuwnetlogo
        '
        Me.nuwnetlogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nuwnetlogo.Dock = System.Windows.Forms.DockStyle.Top
        Me.nuwnetlogo.Image = My.Resources.Resources.telriria_logo
        Me.nuwnetlogo.ImageLocation = ""
        Me.nuwnetlogo.InitialImage = Nothing
        Me.nuwnetlogo.Location = New System.Drawing.Point(0, 0)
        Me.nuwnetlogo.Name = "nuwnetlogo"
        Me.nuwnetlogo.Size = New System.Drawing.Size(294, 80)
        Me.nuwnetlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.nuwnetlogo.TabIndex = 7
        Me.nuwnetlogo.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(190, 293)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 15)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 13
        '
        'MainForm
        '
        Me.AcceptButton = Me.LoginButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(294, 312)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.StatusIcon)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PATH)
        Me.Controls.Add(Me.nuwnetlogo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.LoginButton)
        Me.Controls.Add(Me.AutoLOGIN)
        Me.Controls.Add(Me.SaveSTATE)
        Me.Controls.Add(Me.PASS)
        Me.Controls.Add(Me.ID)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "telriria ログイン"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.StatusIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuwnetlogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.TextBox
    Friend WithEvents PASS As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SaveSTATE As System.Windows.Forms.CheckBox
    Friend WithEvents AutoLOGIN As System.Windows.Forms.CheckBox
    Friend WithEvents LoginButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nuwnetlogo As System.Windows.Forms.PictureBox
    Friend WithEvents PATH As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

End Class
