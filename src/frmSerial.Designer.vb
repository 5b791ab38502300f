Option Strict Off
Option Explicit On 

Partial Class frmSerial
    Inherits System.Windows.Forms.Form

	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	Friend WithEvents btCancel As System.Windows.Forms.Button
	Friend WithEvents btSave As System.Windows.Forms.Button
	Friend WithEvents txtSerial As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSerial))
		Me.btCancel = New System.Windows.Forms.Button
		Me.btSave = New System.Windows.Forms.Button
		Me.txtSerial = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'btCancel
		'
		Me.btCancel.Location = New System.Drawing.Point(184, 72)
		Me.btCancel.Name = "btCancel"
		Me.btCancel.Size = New System.Drawing.Size(90, 32)
		Me.btCancel.TabIndex = 10
		Me.btCancel.Text = "キャンセル"
		'
		'btSave
		'
		Me.btSave.Location = New System.Drawing.Point(80, 72)
		Me.btSave.Name = "btSave"
		Me.btSave.Size = New System.Drawing.Size(90, 32)
		Me.btSave.TabIndex = 9
		Me.btSave.Text = "登録"
		'
		'txtSerial
		'
		Me.txtSerial.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtSerial.Location = New System.Drawing.Point(16, 40)
		Me.txtSerial.Name = "txtSerial"
		Me.txtSerial.Size = New System.Drawing.Size(268, 22)
		Me.txtSerial.TabIndex = 8
		Me.txtSerial.Text = ""
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("MS Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(16, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(268, 16)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "シリアル番号を入力して下さい"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmSerial
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(292, 109)
		Me.Controls.Add(Me.btCancel)
		Me.Controls.Add(Me.btSave)
		Me.Controls.Add(Me.txtSerial)
		Me.Controls.Add(Me.Label1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmSerial"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "シリアル番号を入力して下さい"
		Me.ResumeLayout(False)

	End Sub

End Class
