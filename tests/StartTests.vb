Imports Microsoft.Win32

''' <summary>
''' Each test builds a new frmMain and checks which of the serial and login forms it opens, and what
''' state it is left in.
''' </summary>
Public Class StartTests
    Inherits AppTest

    <Fact>
    Public Sub RegistrationTakesOnlyTheSerialAndStoresThisDrivesSerial()
        Dim objReg As New clsReg
        Dim strShown As New List(Of String)
        ' False stops DeleteSubKeyTree from throwing when the key is absent, so every run starts
        ' from a first start with no registration.
        Registry.LocalMachine.OpenSubKey("Software", True).DeleteSubKeyTree("SELRERA", False)

        ' First start: a wrong serial is refused, the right one registers; the login is left.
        WhenShown(Of frmSerial)(Sub(f)
                                    f.txtSerial.Text = "XXXX-XXXX-XXXY"
                                    AnswerMsgBox()
                                    f.btSave.PerformClick()
                                    ' Visible is recorded right after the refused serial, because
                                    ' the form is expected to stay open for a second try.
                                    strShown.Add("serial still open: " & f.Visible)
                                    f.txtSerial.Text = "XXXX-XXXX-XXXX"
                                    AnswerMsgBox()
                                    f.btSave.PerformClick()
                                End Sub)
        ' Closing the login leaves the main window hidden but registered, which is what the three
        ' checks below expect.
        WhenShown(Of frmLogin)(Sub(f) f.Close())
        Dim objMain As New frmMain
        objMain.Show()
        Assert.Equal({"serial still open: True"}, strShown)
        Assert.Equal({"シリアル番号無効です。", "医療用自動翻訳モデルシステムの登録完了しました。"}, Messages)
        Assert.True(objMain.bolSerial)
        Assert.False(objMain.Visible)
        ' The registry value must equal this drive's serial as clsReg reads it, which is why a
        ' changed value later counts as unregistered.
        Assert.Equal(objReg.GetDriveSerial(), objReg.ReadReg())

        ' Next start: straight to the login.
        WhenShown(Of frmSerial)(Sub(f)
                                    ' This entry is expected not to appear, because a registered
                                    ' start goes straight to the login.
                                    strShown.Add("serial")
                                    f.Close()
                                End Sub)
        WhenShown(Of frmLogin)(Sub(f)
                                   strShown.Add("login")
                                   f.Close()
                               End Sub)
        Dim objNext As New frmMain
        objNext.Show()
        Assert.Equal({"serial still open: True", "login"}, strShown)

        ' An entry that holds another drive's serial asks for the serial again.
        Registry.LocalMachine.OpenSubKey("Software\SELRERA", True).SetValue("SELRERA", "0")
        Dim objOther As New frmMain
        objOther.Show()
        Assert.Equal({"serial still open: True", "login", "serial"}, strShown)
        ' Closing the serial form leaves the user not logged in.
        Assert.False(objOther.bolLogin)
    End Sub

    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndHandsTheUserToTheMainWindow()
        Dim bolRefused As Boolean
        ' Register runs first so this start is expected to reach the login form, not the serial
        ' form.
        Register()
        WhenShown(Of frmLogin)(Sub(f)
                                   f.txtUser.Text = "Admin"
                                   f.TxtPass.Text = "wrong"
                                   AnswerMsgBox()
                                   f.btnOk.PerformClick()
                                   ' The state is captured inside the handler, between the two
                                   ' clicks, because the second click changes it; the login's
                                   ' Owner is the main window.
                                   bolRefused = f.Visible AndAlso Not CType(f.Owner, frmMain).bolLogin
                                   f.TxtPass.Text = "admin"
                                   f.btnOk.PerformClick()
                               End Sub)
        Dim objMain As New frmMain
        objMain.Show()
        Assert.True(bolRefused)
        Assert.Equal("ユーザーID又パスワドを入力して下さい", Messages.Last())
        Assert.True(objMain.bolLogin)
        Assert.Equal("Admin", objMain.objUser.UserName)
        Assert.True(objMain.Visible)
        ' And on Booleans evaluates both sides, so both buttons must be enabled for Admin.
        Assert.True(objMain.btnSetup.Enabled And objMain.btnAdmin.Enabled)
    End Sub

    <Fact>
    Public Sub UsersAndTablesAreNotForAUserOfTypeU()
        Dim objUser As New clsUser.TranportObject
        objUser.UserName = "佐藤"
        objUser.Password = "sato"
        objUser.Type = "U"
        ' The result of add is discarded here; Start is then expected to log in as 佐藤.
        Call New clsUser.BusinessLogic().add(objUser)
        Dim objMain As frmMain = Start("佐藤", "sato")
        Assert.Equal("U", objMain.objUser.Type)
        Assert.True(objMain.btnSearch.Enabled And objMain.btnNew.Enabled)
        ' Or requires both the setup and admin buttons to be disabled for type U.
        Assert.False(objMain.btnSetup.Enabled Or objMain.btnAdmin.Enabled)
    End Sub
End Class
