Option Strict On
Option Explicit On 
Partial Public Class frmLogin

    Public Sub New()
        MyBase.New()

        '    This call is required by the Windows Form Designer.
        InitializeComponent()

        '    Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Owner must be a frmMain; every branch casts it.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        '    User 
        Dim usr As clsUser.TranportObject
        Dim business As New clsUser.BusinessLogic
        '    Text box values to transport object
        usr = New clsUser.TranportObject
        usr.UserName = Me.txtUser.Text
        usr.Password = Me.TxtPass.Text
        '    Check for authentication
        If business.Authenticate(usr) = True Then
            '    Assign User to main form property
            CType(Me.Owner, frmMain).objUser = usr

            ' The user is stored before the flag; the form closes only on success.
            CType(Me.Owner, frmMain).bolLogin = True
            Me.Close()
        Else
            ' A failed attempt keeps the form open for a retry.
            CType(Me.Owner, frmMain).bolLogin = False
            MsgBox("ユーザーID又パスワドを入力して下さい", MsgBoxStyle.Critical, "医療用自動翻訳モデルシステム")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If MsgBox("キャンセルしますか？", MsgBoxStyle.YesNo, "医療用自動翻訳モデルシステム") = MsgBoxResult.Yes Then
            ' Cancelling leaves bolLogin as the owner last set it.
            Me.Close()
        End If
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
