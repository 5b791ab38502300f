Partial Class frmShyuso
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    Friend WithEvents grpConsultation As System.Windows.Forms.GroupBox
    Friend WithEvents btnOk As System.Windows.Forms.Button

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmShyuso))
        Me.grpConsultation = New System.Windows.Forms.GroupBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'grpConsultation
        '
        Me.grpConsultation.BackColor = System.Drawing.SystemColors.Control
        Me.grpConsultation.ForeColor = System.Drawing.Color.Red
        Me.grpConsultation.Location = New System.Drawing.Point(16, 9)
        Me.grpConsultation.Name = "grpConsultation"
        Me.grpConsultation.Size = New System.Drawing.Size(968, 583)
        Me.grpConsultation.TabIndex = 0
        Me.grpConsultation.TabStop = False
        '
        'btnOk
        '
        Me.btnOk.Font = New System.Drawing.Font("MS UI Gothic", 26.0!)
        Me.btnOk.Location = New System.Drawing.Point(16, 600)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(168, 52)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "OK"
        '
        'frmShyuso
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(992, 661)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.grpConsultation)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShyuso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "医療用自動翻訳モデルシステム　主訴画面"
        Me.ResumeLayout(False)

    End Sub

End Class
