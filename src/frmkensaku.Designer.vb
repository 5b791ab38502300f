Partial Class frmkensaku

    'Form は dispose される時にベースクラスの dispose を実行しなければなりません。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblShinsatsubi As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnReentry As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents cmbClinicservice As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelectlanguage As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectlanguage As System.Windows.Forms.Label
    Friend WithEvents lblClinicservice As System.Windows.Forms.Label
    Friend WithEvents txtYearstart As System.Windows.Forms.TextBox
    Friend WithEvents txtMonstart As System.Windows.Forms.TextBox
    Friend WithEvents txtYearstop As System.Windows.Forms.TextBox
    Friend WithEvents txtMonstop As System.Windows.Forms.TextBox
    Friend WithEvents lblYearstart As System.Windows.Forms.Label
    Friend WithEvents lblMonstart As System.Windows.Forms.Label
    Friend WithEvents lblYearstop As System.Windows.Forms.Label
    Friend WithEvents lblMonstop As System.Windows.Forms.Label
    Friend WithEvents InsertDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents Language As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstBrowser As System.Windows.Forms.ListView
    Friend WithEvents ID As System.Windows.Forms.ColumnHeader

    'メモ : 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmkensaku))
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.btnReentry = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.lblFilename = New System.Windows.Forms.Label
        Me.cmbClinicservice = New System.Windows.Forms.ComboBox
        Me.cmbSelectlanguage = New System.Windows.Forms.ComboBox
        Me.lblSelectlanguage = New System.Windows.Forms.Label
        Me.lblClinicservice = New System.Windows.Forms.Label
        Me.txtYearstart = New System.Windows.Forms.TextBox
        Me.txtMonstart = New System.Windows.Forms.TextBox
        Me.txtYearstop = New System.Windows.Forms.TextBox
        Me.txtMonstop = New System.Windows.Forms.TextBox
        Me.lblYearstart = New System.Windows.Forms.Label
        Me.lblMonstart = New System.Windows.Forms.Label
        Me.lblYearstop = New System.Windows.Forms.Label
        Me.lblMonstop = New System.Windows.Forms.Label
        Me.lblShinsatsubi = New System.Windows.Forms.Label
        Me.lstBrowser = New System.Windows.Forms.ListView
        Me.ID = New System.Windows.Forms.ColumnHeader
        Me.InsertDate = New System.Windows.Forms.ColumnHeader
        Me.Type = New System.Windows.Forms.ColumnHeader
        Me.Language = New System.Windows.Forms.ColumnHeader
        Me.FileName = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Location = New System.Drawing.Point(40, 64)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 24
        Me.btnDelete.Text = "削除"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial Black", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(328, 56)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(368, 40)
        Me.lblTitle.TabIndex = 22
        Me.lblTitle.Text = "医療用自動翻訳モデルシステム "
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(704, 56)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(40, 40)
        Me.picLogo.TabIndex = 21
        Me.picLogo.TabStop = False
        '
        'btnReentry
        '
        Me.btnReentry.BackColor = System.Drawing.SystemColors.Control
        Me.btnReentry.Location = New System.Drawing.Point(136, 64)
        Me.btnReentry.Name = "btnReentry"
        Me.btnReentry.TabIndex = 20
        Me.btnReentry.Text = "再入力"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Location = New System.Drawing.Point(232, 64)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "閉じる"
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnSearch.Location = New System.Drawing.Point(792, 144)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.TabIndex = 15
        Me.btnSearch.Text = "検索"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(632, 144)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(144, 19)
        Me.txtFileName.TabIndex = 14
        Me.txtFileName.Text = ""
        '
        'lblFilename
        '
        Me.lblFilename.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFilename.Location = New System.Drawing.Point(632, 120)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(100, 16)
        Me.lblFilename.TabIndex = 31
        Me.lblFilename.Text = "ファイル名"
        '
        'cmbClinicservice
        '
        Me.cmbClinicservice.Location = New System.Drawing.Point(360, 144)
        Me.cmbClinicservice.Name = "cmbClinicservice"
        Me.cmbClinicservice.Size = New System.Drawing.Size(121, 20)
        Me.cmbClinicservice.TabIndex = 34
        '
        'cmbSelectlanguage
        '
        Me.cmbSelectlanguage.Location = New System.Drawing.Point(488, 144)
        Me.cmbSelectlanguage.Name = "cmbSelectlanguage"
        Me.cmbSelectlanguage.Size = New System.Drawing.Size(121, 20)
        Me.cmbSelectlanguage.TabIndex = 35
        '
        'lblSelectlanguage
        '
        Me.lblSelectlanguage.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSelectlanguage.Location = New System.Drawing.Point(488, 120)
        Me.lblSelectlanguage.Name = "lblSelectlanguage"
        Me.lblSelectlanguage.Size = New System.Drawing.Size(100, 16)
        Me.lblSelectlanguage.TabIndex = 36
        Me.lblSelectlanguage.Text = "言語"
        '
        'lblClinicservice
        '
        Me.lblClinicservice.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClinicservice.Location = New System.Drawing.Point(368, 120)
        Me.lblClinicservice.Name = "lblClinicservice"
        Me.lblClinicservice.Size = New System.Drawing.Size(100, 16)
        Me.lblClinicservice.TabIndex = 37
        Me.lblClinicservice.Text = "診療科目"
        '
        'txtYearstart
        '
        Me.txtYearstart.Location = New System.Drawing.Point(8, 144)
        Me.txtYearstart.Name = "txtYearstart"
        Me.txtYearstart.Size = New System.Drawing.Size(60, 19)
        Me.txtYearstart.TabIndex = 38
        Me.txtYearstart.Text = ""
        '
        'txtMonstart
        '
        Me.txtMonstart.Location = New System.Drawing.Point(96, 144)
        Me.txtMonstart.Name = "txtMonstart"
        Me.txtMonstart.Size = New System.Drawing.Size(30, 19)
        Me.txtMonstart.TabIndex = 39
        Me.txtMonstart.Text = ""
        '
        'txtYearstop
        '
        Me.txtYearstop.Location = New System.Drawing.Point(176, 144)
        Me.txtYearstop.Name = "txtYearstop"
        Me.txtYearstop.Size = New System.Drawing.Size(60, 19)
        Me.txtYearstop.TabIndex = 40
        Me.txtYearstop.Text = ""
        '
        'txtMonstop
        '
        Me.txtMonstop.Location = New System.Drawing.Point(264, 144)
        Me.txtMonstop.Name = "txtMonstop"
        Me.txtMonstop.Size = New System.Drawing.Size(30, 19)
        Me.txtMonstop.TabIndex = 41
        Me.txtMonstop.Text = ""
        '
        'lblYearstart
        '
        Me.lblYearstart.Location = New System.Drawing.Point(70, 147)
        Me.lblYearstart.Name = "lblYearstart"
        Me.lblYearstart.Size = New System.Drawing.Size(16, 16)
        Me.lblYearstart.TabIndex = 42
        Me.lblYearstart.Text = "年"
        '
        'lblMonstart
        '
        Me.lblMonstart.Location = New System.Drawing.Point(130, 147)
        Me.lblMonstart.Name = "lblMonstart"
        Me.lblMonstart.Size = New System.Drawing.Size(38, 16)
        Me.lblMonstart.TabIndex = 43
        Me.lblMonstart.Text = "月　～"
        '
        'lblYearstop
        '
        Me.lblYearstop.Location = New System.Drawing.Point(240, 147)
        Me.lblYearstop.Name = "lblYearstop"
        Me.lblYearstop.Size = New System.Drawing.Size(16, 16)
        Me.lblYearstop.TabIndex = 44
        Me.lblYearstop.Text = "年"
        '
        'lblMonstop
        '
        Me.lblMonstop.Location = New System.Drawing.Point(304, 147)
        Me.lblMonstop.Name = "lblMonstop"
        Me.lblMonstop.Size = New System.Drawing.Size(16, 16)
        Me.lblMonstop.TabIndex = 45
        Me.lblMonstop.Text = "月"
        '
        'lblShinsatsubi
        '
        Me.lblShinsatsubi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShinsatsubi.Location = New System.Drawing.Point(16, 120)
        Me.lblShinsatsubi.Name = "lblShinsatsubi"
        Me.lblShinsatsubi.Size = New System.Drawing.Size(56, 16)
        Me.lblShinsatsubi.TabIndex = 46
        Me.lblShinsatsubi.Text = "診察日"
        '
        'lstBrowser
        '
        Me.lstBrowser.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ID, Me.InsertDate, Me.Type, Me.Language, Me.FileName})
        Me.lstBrowser.FullRowSelect = True
        Me.lstBrowser.GridLines = True
        Me.lstBrowser.Location = New System.Drawing.Point(8, 216)
        Me.lstBrowser.MultiSelect = False
        Me.lstBrowser.Name = "lstBrowser"
        Me.lstBrowser.Size = New System.Drawing.Size(880, 336)
        Me.lstBrowser.TabIndex = 47
        Me.lstBrowser.View = System.Windows.Forms.View.Details
        '
        'ID
        '
        Me.ID.Text = ""
        Me.ID.Width = 0
        '
        'InsertDate
        '
        Me.InsertDate.Text = "診察日"
        Me.InsertDate.Width = 150
        '
        'Type
        '
        Me.Type.Text = "診療科目"
        Me.Type.Width = 214
        '
        'Language
        '
        Me.Language.Text = "言語"
        Me.Language.Width = 203
        '
        'FileName
        '
        Me.FileName.Text = "ファイル名"
        Me.FileName.Width = 300
        '
        'frmkensaku
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(896, 566)
        Me.ControlBox = False
        Me.Controls.Add(Me.lstBrowser)
        Me.Controls.Add(Me.lblShinsatsubi)
        Me.Controls.Add(Me.lblMonstop)
        Me.Controls.Add(Me.lblYearstop)
        Me.Controls.Add(Me.lblMonstart)
        Me.Controls.Add(Me.lblYearstart)
        Me.Controls.Add(Me.txtMonstop)
        Me.Controls.Add(Me.txtYearstop)
        Me.Controls.Add(Me.txtMonstart)
        Me.Controls.Add(Me.txtYearstart)
        Me.Controls.Add(Me.lblClinicservice)
        Me.Controls.Add(Me.lblSelectlanguage)
        Me.Controls.Add(Me.cmbSelectlanguage)
        Me.Controls.Add(Me.cmbClinicservice)
        Me.Controls.Add(Me.lblFilename)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.btnReentry)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtFileName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmkensaku"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "医療用自動翻訳モデルシステム　検索画面"
        Me.ResumeLayout(False)

    End Sub

End Class
