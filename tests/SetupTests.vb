''' <summary>
''' Drives the user setup and table admin forms through their buttons and then checks the stored
''' rows, not only the form state. The first and third tests start a main window as Admin and
''' register the child form's steps with WhenShown before clicking the button that opens it, so the
''' assertions run while that form is shown. The second test shows the setup form directly and
''' expects four refusals in order, with the Users table still holding a single row.
''' </summary>
Public Class SetupTests
    Inherits AppTest

    <Fact>
    Public Sub UsersAreAddedChangedAndDeletedFromTheMainWindow()
        Dim objMain As frmMain = Start("Admin", "admin")
        ' Each call reads the 鈴木 rows again and joins password and type with a space, so "suzuki
        ' A" means the add stored password suzuki and, from the checked admin box, type A.
        Dim User As Func(Of String()) = Function() Saved("Users", "UserName='鈴木'").Select(Function(r) CStr(r("Password")) & " " & CStr(r("Type"))).ToArray()
        WhenShown(Of frmsetup)(Sub(s)
                                   s.txtAddUser.Text = "鈴木"
                                   s.TxtAddPass.Text = "suzuki"
                                   s.chkAdmin.Checked = True
                                   s.btnadd.PerformClick()
                                   Assert.Equal({"suzuki A"}, User())
                                   Assert.True(New clsUser.BusinessLogic().add(New clsUser.TranportObject With {.UserName = "佐藤", .Password = "sato", .Type = "U"}))
                                   s.cmbUser.Text = "鈴木"
                                   s.txtChangePass.Text = "suzuki2"
                                   s.btnChangePass.PerformClick()
                                   ' The expectation is that a password change also stores type U,
                                   ' even though the user was added as A.
                                   Assert.Equal({"suzuki2 U"}, User())
                                   s.cmbDeleteUser.Text = "鈴木"
                                   s.btnDeleteUser.PerformClick()
                                   Assert.Empty(User())
                                   s.btnMainBack.PerformClick()
                               End Sub)
        ' The click comes after WhenShown so the handler is ready when frmsetup opens; after
        ' btnMainBack the main window is expected to be visible again.
        objMain.btnSetup.PerformClick()
        Assert.True(objMain.Visible)
    End Sub

    <Fact>
    Public Sub AUserWithNoNameNoPasswordOrATakenNameIsRefused()
        Dim s As New frmsetup
        s.Show()
        ' Each AnswerMsgBox comes before a click that should raise exactly one message, which
        ' keeps the four expected messages in order: no name, no password, a taken name, and a
        ' password change with no new password.
        AnswerMsgBox()
        s.btnadd.PerformClick()
        s.txtAddUser.Text = "Admin"
        AnswerMsgBox()
        s.btnadd.PerformClick()
        s.TxtAddPass.Text = "x"
        AnswerMsgBox()
        s.btnadd.PerformClick()
        AnswerMsgBox()
        s.btnChangePass.PerformClick()
        Assert.Equal({"ユーザ名を入力してください。", "パスワードを入力してください。", "ユーザ名 Admin は使用できません。別のユーザ名を入力してください。。", "パスワードを入力してください。"}, Messages)
        ' A single row shows that none of the refused attempts wrote to Users.
        Assert.Single(Saved("Users"))
    End Sub

    <Fact>
    Public Sub ATableIsShownEditedAndSavedFromTheMainWindow()
        Dim objMain As frmMain = Start("Admin", "admin")
        WhenShown(Of frmAdmin)(Sub(a)
                                   Assert.Same(a.cmbTables, a.ActiveControl)
                                   AnswerMsgBox()
                                   a.btnOK.PerformClick()
                                   ' Only the last message is compared, so messages raised earlier
                                   ' during the start do not affect the check.
                                   Assert.Equal({"一件を選択して下さい"}, Messages.Skip(Messages.Count - 1))
                                   a.cmbTables.SelectedItem = "Type"
                                   a.btnOK.PerformClick()
                                   Assert.Same(clsData.DataBase.Tables("Type"), a.dtgGrid.DataSource)
                                   a.dtgGrid(0, 1) = "一般内科"
                                   ' The leave event is raised before Update, as when a user moves
                                   ' focus off the grid after editing the cell.
                                   Raise(a.dtgGrid, "OnLeave")
                                   a.btnUpdate.PerformClick()
                                   a.Close()
                               End Sub)
        objMain.btnAdmin.PerformClick()
        ' The change is read back from storage as the Desc of row ID=1 after the form is closed.
        Assert.Equal("一般内科", Saved("Type", "ID=1").Single()("Desc"))
    End Sub
End Class
