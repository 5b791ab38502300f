Partial Class frmAdmin
    Inherits System.Windows.Forms.Form

    Friend WithEvents dtgGrid As System.Windows.Forms.DataGrid
    Friend WithEvents cmbTables As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dtgGrid = New System.Windows.Forms.DataGrid()
        Me.cmbTables = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        CType(Me.dtgGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtgGrid
        '
        Me.dtgGrid.DataMember = ""
        Me.dtgGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dtgGrid.Location = New System.Drawing.Point(0, 0)
        Me.dtgGrid.Name = "dtgGrid"
        Me.dtgGrid.Size = New System.Drawing.Size(792, 528)
        Me.dtgGrid.TabIndex = 0
        '
        'cmbTables
        '
        Me.cmbTables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTables.Items.AddRange(New Object() {"Answer", "AnswerLanguage", "Cat1", "Cat2", "Language", "Patient", "Question", "QuestionLanguage", "Result", "Type", "Users"})
        Me.cmbTables.Location = New System.Drawing.Point(434, 536)
        Me.cmbTables.Name = "cmbTables"
        Me.cmbTables.Size = New System.Drawing.Size(236, 20)
        Me.cmbTables.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(678, 536)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(106, 20)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(320, 538)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(102, 20)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "アップデータ"
        '
        'frmAdmin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cmbTables)
        Me.Controls.Add(Me.dtgGrid)
        Me.Name = "frmAdmin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAdmin"
        CType(Me.dtgGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
