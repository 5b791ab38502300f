''' <summary>
''' Lets a user add an account, change a chosen account's password and admin type, and delete a
''' chosen account. Each action builds a new clsUser.BusinessLogic and passes it a
''' clsUser.TranportObject carrying the fields. Both user combo boxes are filled on load and
''' refilled after add and delete. Their SelectedValue supplies the ID for change and delete. Each
''' completed action clears the inputs and then calls clsData.Update.
''' </summary>
Public Class frmsetup

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim obj As New clsUser.BusinessLogic
        Dim Tran As New clsUser.TranportObject

        ' An empty name, an empty password or a name that userExists reports as taken each stops
        ' the add before anything is written.
        If txtAddUser.Text = "" Then
            Call MsgBox("ユーザ名を入力してください。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If

        If TxtAddPass.Text = "" Then
            Call MsgBox("パスワードを入力してください。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If

        If obj.userExists(txtAddUser.Text) Then
            Call MsgBox("ユーザ名 " & txtAddUser.Text & " は使用できません。別のユーザ名を入力してください。。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If


        Tran.UserName = txtAddUser.Text
        Tran.Password = TxtAddPass.Text
        Tran.Type = HandleAdmin(chkAdmin.Checked)

        obj.add(Tran)

        ' The combos are rebuilt so a newly added user can be picked for change or delete.
        MakeCombo()
        ClearForm()
        clsData.Update()
    End Sub

    Private Function HandleAdmin(ByVal admin As Boolean) As String
        If admin Then
            Return "A"
        Else
            Return "U"
        End If
    End Function


    Private Sub BtnChangePass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePass.Click
        Dim obj As New clsUser.BusinessLogic
        Dim Tran As New clsUser.TranportObject

        If txtChangePass.Text = "" Then
            Call MsgBox("パスワードを入力してください。", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If

        ' Only the password is checked, so the admin type is always rewritten from chkAdminChange,
        ' even when unticked.
        Tran.ID = cmbUser.SelectedValue
        Tran.Password = txtChangePass.Text
        Tran.Type = HandleAdmin(chkAdminChange.Checked)

        obj.Update(Tran)
        ClearForm()
        clsData.Update()

    End Sub

    ''' <summary>
    ''' Resets both admin checkboxes and all three text boxes but leaves the combo selections as
    ''' they are.
    ''' </summary>
    Private Sub ClearForm()
        chkAdmin.Checked = False
        chkAdminChange.Checked = False
        txtAddUser.Text = ""
        TxtAddPass.Text = ""
        txtChangePass.Text = ""
    End Sub

    Private Sub BtnDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteUser.Click
        Dim obj As New clsUser.BusinessLogic
        Dim Tran As New clsUser.TranportObject

        ' Delete receives only the ID taken from the delete combo's SelectedValue.
        Tran.ID = cmbDeleteUser.SelectedValue

        obj.Delete(Tran)
        MakeCombo()
        ClearForm()
        clsData.Update()
    End Sub

    Private Sub MakeCombo()
        Dim obj As New clsUser.BusinessLogic
        obj.fillCombo(cmbDeleteUser)
        obj.fillCombo(cmbUser)
    End Sub


    Private Sub frmsetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MakeCombo()
    End Sub

    Private Sub btnMainBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainBack.Click
        Me.Close()
    End Sub
End Class
