''' <summary>
''' Starts the program by opening the data, then requires registration and then login through modal
''' dialogs owned by this form, and only after that fills the type and language lists and enables
''' the admin buttons. Each dialog reports back by setting bolSerial, or bolLogin and objUser, on
''' this form, and Load reads those as soon as the dialog closes. The buttons open the search,
''' setup, admin and interview windows modally, and a new interview takes the type and language
''' chosen in the two lists.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Set by frmSerial and frmLogin, which are shown with this form as their owner.
    ''' </summary>
    Public objUser As clsUser.TranportObject
    Public bolLogin As Boolean
    Public bolSerial As Boolean

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objReg As New clsReg

        ' Opened before the registration check so that the login and the list bindings below find
        ' clsData.DataBase filled.
        clsData.Open()
        ' The copy is registered only for the drive serial it was registered with.
        If Not (objReg.CheckReg() AndAlso objReg.ReadReg() = objReg.GetDriveSerial()) Then
            Dim objSerial As New frmSerial
            objSerial.ShowDialog(Me)
            If Not bolSerial Then
                ' Closing from Load ends the program, and Exit Sub keeps the login dialog from
                ' showing.
                Me.Close()
                Exit Sub
            End If
        End If

        Dim objLogin As New frmLogin
        objLogin.ShowDialog(Me)
        If Not bolLogin Then
            Me.Close()
            Exit Sub
        End If

        ' Users and tables are for administrators only.
        btnSetup.Enabled = (objUser.Type = "A")
        btnAdmin.Enabled = (objUser.Type = "A")

        cmbType.DataSource = clsData.DataBase.Tables("Type")
        cmbType.DisplayMember = "Desc"
        cmbType.ValueMember = "ID"
        cmbLanguage.DataSource = clsData.DataBase.Tables("Language")
        cmbLanguage.DisplayMember = "Desc"
        cmbLanguage.ValueMember = "ID"
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim objBL As New clsPatient.BusinessLogic
        Dim objPatient As New clsPatient.TransportObject

        ' SelectedValue gives the ID column of the chosen row, as bound in Load.
        objPatient.Type = cmbType.SelectedValue
        objPatient.LanguageID = cmbLanguage.SelectedValue
        objBL.add(objPatient)

        Dim frm As New frmMonshin(objPatient, objPatient.Type, True)
        frm.ShowDialog()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim frm As New frmkensaku
        frm.ShowDialog()
    End Sub

    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        Dim frm As New frmsetup
        frm.ShowDialog()
    End Sub

    Private Sub btnAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdmin.Click
        Dim frm As New frmAdmin
        frm.ShowDialog()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
