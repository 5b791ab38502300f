<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsetup
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblAddUser As System.Windows.Forms.Label
    Friend WithEvents TxtAddPass As System.Windows.Forms.TextBox
    Friend WithEvents LabelChangePass As System.Windows.Forms.Label
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents lblAddPass As System.Windows.Forms.Label
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents txtAddUser As System.Windows.Forms.TextBox
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents txtChangePass As System.Windows.Forms.TextBox
    Friend WithEvents labelChangeUser As System.Windows.Forms.Label
    Friend WithEvents btnChangePass As System.Windows.Forms.Button
    Friend WithEvents btnDeleteUser As System.Windows.Forms.Button
    Friend WithEvents labelDeleteUser As System.Windows.Forms.Label
    Friend WithEvents cmbDeleteUser As System.Windows.Forms.ComboBox
    Friend WithEvents btnMainBack As System.Windows.Forms.Button
    Friend WithEvents chkAdminChange As System.Windows.Forms.CheckBox
    Friend WithEvents chkAdmin As System.Windows.Forms.CheckBox
    '注: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmsetup))
        Me.lblTitle1 = New System.Windows.Forms.Label
        Me.pctLogo = New System.Windows.Forms.PictureBox
        Me.btnadd = New System.Windows.Forms.Button
        Me.lblAddPass = New System.Windows.Forms.Label
        Me.lblAddUser = New System.Windows.Forms.Label
        Me.lblTitle2 = New System.Windows.Forms.Label
        Me.TxtAddPass = New System.Windows.Forms.TextBox
        Me.txtAddUser = New System.Windows.Forms.TextBox
        Me.cmbUser = New System.Windows.Forms.ComboBox
        Me.LabelChangePass = New System.Windows.Forms.Label
        Me.txtChangePass = New System.Windows.Forms.TextBox
        Me.labelChangeUser = New System.Windows.Forms.Label
        Me.btnChangePass = New System.Windows.Forms.Button
        Me.btnDeleteUser = New System.Windows.Forms.Button
        Me.labelDeleteUser = New System.Windows.Forms.Label
        Me.cmbDeleteUser = New System.Windows.Forms.ComboBox
        Me.btnMainBack = New System.Windows.Forms.Button
        Me.chkAdmin = New System.Windows.Forms.CheckBox
        Me.chkAdminChange = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lblTitle1
        '
        Me.lblTitle1.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle1.ForeColor = System.Drawing.Color.Black
        Me.lblTitle1.Location = New System.Drawing.Point(104, 29)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(352, 32)
        Me.lblTitle1.TabIndex = 17
        Me.lblTitle1.Text = "医療用自動翻訳モデルシステム　"
        '
        'pctLogo
        '
        Me.pctLogo.Image = CType(resources.GetObject("pctLogo.Image"), System.Drawing.Image)
        Me.pctLogo.Location = New System.Drawing.Point(488, 29)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(40, 40)
        Me.pctLogo.TabIndex = 16
        Me.pctLogo.TabStop = False
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.SystemColors.Control
        Me.btnadd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnadd.Location = New System.Drawing.Point(120, 224)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(72, 24)
        Me.btnadd.TabIndex = 14
        Me.btnadd.Text = "追加をする"
        '
        'lblAddPass
        '
        Me.lblAddPass.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddPass.Location = New System.Drawing.Point(62, 184)
        Me.lblAddPass.Name = "lblAddPass"
        Me.lblAddPass.Size = New System.Drawing.Size(56, 16)
        Me.lblAddPass.TabIndex = 13
        Me.lblAddPass.Text = "パスワード"
        '
        'lblAddUser
        '
        Me.lblAddUser.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddUser.Location = New System.Drawing.Point(54, 160)
        Me.lblAddUser.Name = "lblAddUser"
        Me.lblAddUser.Size = New System.Drawing.Size(64, 16)
        Me.lblAddUser.TabIndex = 12
        Me.lblAddUser.Text = "ユーザーＩＤ"
        '
        'lblTitle2
        '
        Me.lblTitle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle2.Location = New System.Drawing.Point(120, 88)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.Size = New System.Drawing.Size(322, 24)
        Me.lblTitle2.TabIndex = 11
        Me.lblTitle2.Text = "ユーザ ID およびパスワードの設定、削除、変更"
        '
        'TxtAddPass
        '
        Me.TxtAddPass.Location = New System.Drawing.Point(118, 176)
        Me.TxtAddPass.Name = "TxtAddPass"
        Me.TxtAddPass.Size = New System.Drawing.Size(128, 19)
        Me.TxtAddPass.TabIndex = 10
        Me.TxtAddPass.Text = ""
        '
        'txtAddUser
        '
        Me.txtAddUser.Location = New System.Drawing.Point(118, 152)
        Me.txtAddUser.Name = "txtAddUser"
        Me.txtAddUser.Size = New System.Drawing.Size(128, 19)
        Me.txtAddUser.TabIndex = 9
        Me.txtAddUser.Text = ""
        '
        'cmbUser
        '
        Me.cmbUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUser.Items.AddRange(New Object() {"Admin", "佐藤", "鈴木"})
        Me.cmbUser.Location = New System.Drawing.Point(368, 152)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(130, 20)
        Me.cmbUser.TabIndex = 19
        '
        'LabelChangePass
        '
        Me.LabelChangePass.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelChangePass.Location = New System.Drawing.Point(312, 184)
        Me.LabelChangePass.Name = "LabelChangePass"
        Me.LabelChangePass.Size = New System.Drawing.Size(56, 16)
        Me.LabelChangePass.TabIndex = 21
        Me.LabelChangePass.Text = "パスワード"
        '
        'txtChangePass
        '
        Me.txtChangePass.Location = New System.Drawing.Point(368, 176)
        Me.txtChangePass.Name = "txtChangePass"
        Me.txtChangePass.Size = New System.Drawing.Size(128, 19)
        Me.txtChangePass.TabIndex = 20
        Me.txtChangePass.Text = ""
        '
        'labelChangeUser
        '
        Me.labelChangeUser.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.labelChangeUser.Location = New System.Drawing.Point(296, 160)
        Me.labelChangeUser.Name = "labelChangeUser"
        Me.labelChangeUser.Size = New System.Drawing.Size(64, 16)
        Me.labelChangeUser.TabIndex = 22
        Me.labelChangeUser.Text = "ユーザーＩＤ"
        '
        'btnChangePass
        '
        Me.btnChangePass.BackColor = System.Drawing.SystemColors.Control
        Me.btnChangePass.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnChangePass.Location = New System.Drawing.Point(368, 224)
        Me.btnChangePass.Name = "btnChangePass"
        Me.btnChangePass.Size = New System.Drawing.Size(128, 23)
        Me.btnChangePass.TabIndex = 23
        Me.btnChangePass.Text = "ユーザを変更する"
        '
        'btnDeleteUser
        '
        Me.btnDeleteUser.BackColor = System.Drawing.SystemColors.Control
        Me.btnDeleteUser.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDeleteUser.Location = New System.Drawing.Point(120, 312)
        Me.btnDeleteUser.Name = "btnDeleteUser"
        Me.btnDeleteUser.Size = New System.Drawing.Size(72, 23)
        Me.btnDeleteUser.TabIndex = 26
        Me.btnDeleteUser.Text = "削除する"
        '
        'labelDeleteUser
        '
        Me.labelDeleteUser.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.labelDeleteUser.Location = New System.Drawing.Point(48, 288)
        Me.labelDeleteUser.Name = "labelDeleteUser"
        Me.labelDeleteUser.Size = New System.Drawing.Size(64, 16)
        Me.labelDeleteUser.TabIndex = 25
        Me.labelDeleteUser.Text = "ユーザーＩＤ"
        '
        'cmbDeleteUser
        '
        Me.cmbDeleteUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDeleteUser.Items.AddRange(New Object() {"佐藤", "鈴木"})
        Me.cmbDeleteUser.Location = New System.Drawing.Point(120, 280)
        Me.cmbDeleteUser.Name = "cmbDeleteUser"
        Me.cmbDeleteUser.Size = New System.Drawing.Size(130, 20)
        Me.cmbDeleteUser.TabIndex = 24
        '
        'btnMainBack
        '
        Me.btnMainBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnMainBack.Location = New System.Drawing.Point(392, 312)
        Me.btnMainBack.Name = "btnMainBack"
        Me.btnMainBack.Size = New System.Drawing.Size(104, 23)
        Me.btnMainBack.TabIndex = 27
        Me.btnMainBack.Text = "メイン画面に戻る"
        '
        'chkAdmin
        '
        Me.chkAdmin.Location = New System.Drawing.Point(120, 200)
        Me.chkAdmin.Name = "chkAdmin"
        Me.chkAdmin.TabIndex = 28
        Me.chkAdmin.Text = "アドミン"
        '
        'chkAdminChange
        '
        Me.chkAdminChange.Location = New System.Drawing.Point(368, 200)
        Me.chkAdminChange.Name = "chkAdminChange"
        Me.chkAdminChange.TabIndex = 29
        Me.chkAdminChange.Text = "アドミン"
        '
        'frmsetup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(592, 373)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkAdminChange)
        Me.Controls.Add(Me.chkAdmin)
        Me.Controls.Add(Me.btnMainBack)
        Me.Controls.Add(Me.btnDeleteUser)
        Me.Controls.Add(Me.labelDeleteUser)
        Me.Controls.Add(Me.cmbDeleteUser)
        Me.Controls.Add(Me.btnChangePass)
        Me.Controls.Add(Me.labelChangeUser)
        Me.Controls.Add(Me.LabelChangePass)
        Me.Controls.Add(Me.txtChangePass)
        Me.Controls.Add(Me.cmbUser)
        Me.Controls.Add(Me.lblTitle1)
        Me.Controls.Add(Me.pctLogo)
        Me.Controls.Add(Me.btnadd)
        Me.Controls.Add(Me.lblAddPass)
        Me.Controls.Add(Me.lblAddUser)
        Me.Controls.Add(Me.lblTitle2)
        Me.Controls.Add(Me.TxtAddPass)
        Me.Controls.Add(Me.txtAddUser)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmsetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "医療用自動翻訳モデルシステム　基本設定画面"
        Me.ResumeLayout(False)

    End Sub

End Class
