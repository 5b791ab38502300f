Partial Class frmMonshin
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnMonshin As System.Windows.Forms.Button
    Friend WithEvents btnYoushin As System.Windows.Forms.Button
    Friend WithEvents btnSetsumei As System.Windows.Forms.Button
    Friend WithEvents btnHyouji As System.Windows.Forms.Button
    Friend WithEvents btnMap As System.Windows.Forms.Button
    Friend WithEvents btnVideo As System.Windows.Forms.Button
    Friend WithEvents gpbQuestions As System.Windows.Forms.GroupBox
    Friend WithEvents gpbAnswer As System.Windows.Forms.GroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents gpbAnswered As System.Windows.Forms.GroupBox
    Friend WithEvents gpbAnswerOut As System.Windows.Forms.GroupBox
    Friend WithEvents pnlAnswered As System.Windows.Forms.Panel
    Friend WithEvents pnlCat2 As System.Windows.Forms.Panel

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMonshin))
        Me.gpbAnswered = New System.Windows.Forms.GroupBox
        Me.pnlAnswered = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnMonshin = New System.Windows.Forms.Button
        Me.btnYoushin = New System.Windows.Forms.Button
        Me.btnSetsumei = New System.Windows.Forms.Button
        Me.btnHyouji = New System.Windows.Forms.Button
        Me.gpbQuestions = New System.Windows.Forms.GroupBox
        Me.gpbAnswerOut = New System.Windows.Forms.GroupBox
        Me.gpbAnswer = New System.Windows.Forms.GroupBox
        Me.btnMap = New System.Windows.Forms.Button
        Me.btnVideo = New System.Windows.Forms.Button
        Me.pnlCat2 = New System.Windows.Forms.Panel
        Me.gpbAnswered.SuspendLayout()
        Me.pnlAnswered.SuspendLayout()
        Me.SuspendLayout()
        '
        'gpbAnswered
        '
        Me.gpbAnswered.Controls.Add(Me.pnlAnswered)
        Me.gpbAnswered.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gpbAnswered.Location = New System.Drawing.Point(160, 520)
        Me.gpbAnswered.Name = "gpbAnswered"
        Me.gpbAnswered.Size = New System.Drawing.Size(824, 184)
        Me.gpbAnswered.TabIndex = 61
        Me.gpbAnswered.TabStop = False
        '
        'pnlAnswered
        '
        Me.pnlAnswered.AutoScroll = True
        Me.pnlAnswered.Controls.Add(Me.Panel5)
        Me.pnlAnswered.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlAnswered.Location = New System.Drawing.Point(16, 16)
        Me.pnlAnswered.Name = "pnlAnswered"
        Me.pnlAnswered.Size = New System.Drawing.Size(800, 160)
        Me.pnlAnswered.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel5.Location = New System.Drawing.Point(208, 296)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(336, 16)
        Me.Panel5.TabIndex = 20
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Location = New System.Drawing.Point(76, 112)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 24)
        Me.btnClose.TabIndex = 66
        Me.btnClose.Text = "終了"
        '
        'btnMonshin
        '
        Me.btnMonshin.BackColor = System.Drawing.SystemColors.Control
        Me.btnMonshin.Location = New System.Drawing.Point(12, 40)
        Me.btnMonshin.Name = "btnMonshin"
        Me.btnMonshin.Size = New System.Drawing.Size(128, 24)
        Me.btnMonshin.TabIndex = 63
        Me.btnMonshin.Tag = "2"
        Me.btnMonshin.Text = "問診画面"
        '
        'btnYoushin
        '
        Me.btnYoushin.BackColor = System.Drawing.SystemColors.Control
        Me.btnYoushin.Location = New System.Drawing.Point(12, 16)
        Me.btnYoushin.Name = "btnYoushin"
        Me.btnYoushin.Size = New System.Drawing.Size(128, 24)
        Me.btnYoushin.TabIndex = 62
        Me.btnYoushin.Tag = "1"
        Me.btnYoushin.Text = "予診画面"
        '
        'btnSetsumei
        '
        Me.btnSetsumei.BackColor = System.Drawing.SystemColors.Control
        Me.btnSetsumei.Location = New System.Drawing.Point(12, 64)
        Me.btnSetsumei.Name = "btnSetsumei"
        Me.btnSetsumei.Size = New System.Drawing.Size(128, 24)
        Me.btnSetsumei.TabIndex = 64
        Me.btnSetsumei.Tag = "3"
        Me.btnSetsumei.Text = "説明画面"
        '
        'btnHyouji
        '
        Me.btnHyouji.BackColor = System.Drawing.SystemColors.Control
        Me.btnHyouji.Location = New System.Drawing.Point(12, 112)
        Me.btnHyouji.Name = "btnHyouji"
        Me.btnHyouji.Size = New System.Drawing.Size(64, 24)
        Me.btnHyouji.TabIndex = 65
        Me.btnHyouji.Text = "表示"
        '
        'gpbQuestions
        '
        Me.gpbQuestions.BackColor = System.Drawing.SystemColors.Control
        Me.gpbQuestions.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gpbQuestions.Location = New System.Drawing.Point(160, 232)
        Me.gpbQuestions.Name = "gpbQuestions"
        Me.gpbQuestions.Size = New System.Drawing.Size(824, 280)
        Me.gpbQuestions.TabIndex = 60
        Me.gpbQuestions.TabStop = False
        '
        'gpbAnswerOut
        '
        Me.gpbAnswerOut.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gpbAnswerOut.ForeColor = System.Drawing.Color.Black
        Me.gpbAnswerOut.Location = New System.Drawing.Point(160, 8)
        Me.gpbAnswerOut.Name = "gpbAnswerOut"
        Me.gpbAnswerOut.Size = New System.Drawing.Size(824, 216)
        Me.gpbAnswerOut.TabIndex = 59
        Me.gpbAnswerOut.TabStop = False
        '
        'gpbAnswer
        '
        Me.gpbAnswer.BackColor = System.Drawing.SystemColors.Control
        Me.gpbAnswer.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gpbAnswer.ForeColor = System.Drawing.Color.Red
        Me.gpbAnswer.Location = New System.Drawing.Point(168, 24)
        Me.gpbAnswer.Name = "gpbAnswer"
        Me.gpbAnswer.Size = New System.Drawing.Size(808, 192)
        Me.gpbAnswer.TabIndex = 67
        Me.gpbAnswer.TabStop = False
        '
        'btnMap
        '
        Me.btnMap.BackColor = System.Drawing.SystemColors.Control
        Me.btnMap.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMap.ForeColor = System.Drawing.Color.Gray
        Me.btnMap.Location = New System.Drawing.Point(12, 88)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(64, 24)
        Me.btnMap.TabIndex = 75
        Me.btnMap.Text = "図"
        '
        'btnVideo
        '
        Me.btnVideo.BackColor = System.Drawing.SystemColors.Control
        Me.btnVideo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnVideo.ForeColor = System.Drawing.Color.Gray
        Me.btnVideo.Location = New System.Drawing.Point(76, 88)
        Me.btnVideo.Name = "btnVideo"
        Me.btnVideo.Size = New System.Drawing.Size(64, 24)
        Me.btnVideo.TabIndex = 76
        Me.btnVideo.Text = "ビデオ"
        '
        'pnlCat2
        '
        Me.pnlCat2.Location = New System.Drawing.Point(8, 144)
        Me.pnlCat2.Name = "pnlCat2"
        Me.pnlCat2.Size = New System.Drawing.Size(136, 560)
        Me.pnlCat2.TabIndex = 77
        '
        'frmMonshin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(992, 711)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlCat2)
        Me.Controls.Add(Me.btnVideo)
        Me.Controls.Add(Me.btnMap)
        Me.Controls.Add(Me.gpbAnswer)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMonshin)
        Me.Controls.Add(Me.btnYoushin)
        Me.Controls.Add(Me.btnSetsumei)
        Me.Controls.Add(Me.btnHyouji)
        Me.Controls.Add(Me.gpbQuestions)
        Me.Controls.Add(Me.gpbAnswerOut)
        Me.Controls.Add(Me.gpbAnswered)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMonshin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "医療用自動翻訳モデルシステム"
        Me.gpbAnswered.ResumeLayout(False)
        Me.pnlAnswered.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
