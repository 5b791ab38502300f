' Dialog that compares the typed serial with a fixed string; on a match it calls objReg.CreateReg,
' sets bolSerial on the owner form to True and closes, otherwise it warns and stays open.
Option Strict Off
Option Explicit On 

Public Class frmSerial

	Public Sub New()
		MyBase.New()

		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()

		'InitializeComponent() 呼び出しの後で初期化を追加

	End Sub

    Dim objReg As New clsReg

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Dim serial_no As String

        serial_no = "XXXX-XXXX-XXXX"
        ' Ordinal, case-sensitive comparison, so extra spaces or lowercase letters fail.
        If txtSerial.Text.Equals(serial_no) Then
            objReg.CreateReg()
            ' The form must be shown with a frmMain owner; any other owner makes this line throw.
            CType(Me.Owner, frmMain).bolSerial = True
            Me.Close()
        Else
            MessageBox.Show("シリアル番号無効です。", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub frmSerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ' Closes only on Yes; No keeps the dialog open.
        If MsgBox("キャンセルしますか？", MsgBoxStyle.YesNo, "医療用自動翻訳モデルシステム") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub
End Class
