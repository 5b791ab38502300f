Imports System.IO
Imports System.Reflection

' The tests share clsData.DataBase and the screen.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts from the shipped DATA files, read anew, and answers the dialogs that the
''' program shows from timers, which the dialog's own loop drives.
''' </summary>
Public MustInherit Class AppTest
    Implements IDisposable

    Protected Shared ReadOnly DataFile As String = Path.Combine(Application.StartupPath, "DATA", "Data.xml")
    ''' <summary>The text of every MsgBox answered, in order.</summary>
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly objTimers As New List(Of Timer)
    ''' <summary>Every form seen open, disposed at the end: Mono's finalizer fails on a dialog with an owner.</summary>
    Private ReadOnly objForms As New List(Of Form)

    Protected Sub New()
        For Each strName As String In New String() {"Schema.xml", "Data.xml"}
            File.Copy(Path.Combine(Application.StartupPath, "shipped", strName), Path.Combine(Application.StartupPath, "DATA", strName), True)
        Next
        Restart()
    End Sub

    ''' <summary>Reads DATA again, as a new start of the program does.</summary>
    Protected Shared Sub Restart()
        clsData.Close()
        clsData.Open()
    End Sub

    ''' <summary>Runs Action once on the first visible form whose type is named TypeName.</summary>
    Protected Sub WhenShown(ByVal TypeName As String, ByVal Action As Action(Of Form))
        Dim objTimer As New Timer()
        objTimer.Interval = 50
        AddHandler objTimer.Tick, Sub()
                                      For Each objForm As Form In New ArrayList(Application.OpenForms)
                                          If Not objForms.Contains(objForm) Then objForms.Add(objForm)
                                          If objForm.GetType().Name = TypeName AndAlso objForm.Visible Then
                                              objTimer.Stop()
                                              Action(objForm)
                                              Exit For
                                          End If
                                      Next
                                  End Sub
        objTimers.Add(objTimer)
        objTimer.Start()
    End Sub

    Protected Sub WhenShown(Of T As Form)(ByVal Action As Action(Of T))
        WhenShown(GetType(T).Name, Sub(f) Action(DirectCast(f, T)))
    End Sub

    ''' <summary>Answers the next MsgBox with Result and keeps its text in Messages.</summary>
    Protected Sub AnswerMsgBox(Optional ByVal Result As DialogResult = DialogResult.OK)
        WhenShown("MessageBoxForm", Sub(f)
                                        Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                                        f.DialogResult = Result
                                    End Sub)
    End Sub

    ''' <summary>Answers the next InputBox with Text and OK, or with Cancel where Text is Nothing.</summary>
    Protected Sub AnswerInputBox(ByVal Text As String)
        WhenShown("Form", Sub(f)
                              f.Controls.OfType(Of TextBox)().First().Text = Text
                              f.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = If(Text Is Nothing, DialogResult.Cancel, DialogResult.OK)).PerformClick()
                          End Sub)
    End Sub

    ''' <summary>Registers through frmSerial, the program's only way past it, where the copy isn't.</summary>
    Protected Sub Register()
        WhenShown(Of frmSerial)(Sub(f)
                                    AnswerMsgBox()
                                    f.txtSerial.Text = "XXXX-XXXX-XXXX"
                                    f.btSave.PerformClick()
                                End Sub)
    End Sub

    ''' <summary>Starts the program as its own start does and logs in.</summary>
    Protected Function Start(ByVal UserName As String, ByVal Password As String) As frmMain
        Register()
        WhenShown(Of frmLogin)(Sub(f)
                                   f.txtUser.Text = UserName
                                   f.TxtPass.Text = Password
                                   f.btnOk.PerformClick()
                               End Sub)
        Dim objMain As New frmMain
        objForms.Add(objMain)
        objMain.Show()
        Return objMain
    End Function

    ''' <summary>
    ''' Opens a new interview from the main window, as a user does, runs Action in it, then saves it
    ''' under FileName with 終了.
    ''' </summary>
    Protected Sub Interview(ByVal TypeID As Integer, ByVal LanguageID As Integer, ByVal FileName As String, ByVal Action As Action(Of frmMonshin))
        Dim objMain As frmMain = Start("Admin", "admin")
        objMain.cmbType.SelectedValue = TypeID
        objMain.cmbLanguage.SelectedValue = LanguageID
        WhenShown(Of frmMonshin)(Sub(f)
                                     Action(f)
                                     AnswerInputBox(FileName)
                                     f.btnClose.PerformClick()
                                 End Sub)
        objMain.btnNew.PerformClick()
    End Sub

    ''' <summary>Answers 熱はありますか in 予診画面's 症状 with the radio button AnswerName.</summary>
    Protected Shared Function ChooseFever(ByVal AnswerName As String) As Action(Of frmMonshin)
        Return Sub(f)
                   f.btnYoushin.PerformClick()
                   Find(Of Button)(f.pnlCat2, "症状").PerformClick()
                   ClickLink(f.gpbQuestions, "熱はありますか")
                   CType(f.gpbAnswer.Controls(AnswerName), RadioButton).Checked = True
               End Sub
    End Function

    ''' <summary>Clicks the question link or the answer link with this text.</summary>
    Protected Shared Sub ClickLink(ByVal Parent As Control, ByVal Text As String)
        Raise(Find(Of LinkLabel)(Parent, Text), "OnClick")
    End Sub

    Protected Shared Function Texts(ByVal Parent As Control) As String()
        Return Parent.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToArray()
    End Function

    ''' <summary>The patient's results, as AnswerID=Desc, in answer order.</summary>
    Protected Shared Function Results(Optional ByVal PatientID As Integer = 1) As String()
        Return clsData.DataBase.Tables("Result").Select("PatientID=" & PatientID, "AnswerID").Select(Function(r) CStr(r("AnswerID")) & "=" & r("Desc").ToString()).ToArray()
    End Function

    ''' <summary>Raises an event as Windows Forms does, through the control's own On method.</summary>
    Protected Shared Sub Raise(ByVal Target As Control, ByVal Method As String)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {GetType(EventArgs)}, Nothing).Invoke(Target, New Object() {EventArgs.Empty})
    End Sub

    Protected Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Text As String) As T
        Return Parent.Controls.OfType(Of T)().First(Function(c) c.Text = Text)
    End Function

    ''' <summary>The rows of a table as Data.xml holds them now.</summary>
    Protected Shared Function Saved(ByVal Table As String, Optional ByVal Filter As String = "") As DataRow()
        Dim objDS As New DataSet
        objDS.ReadXmlSchema(Path.Combine(Application.StartupPath, "DATA", "Schema.xml"))
        objDS.ReadXml(DataFile)
        Return objDS.Tables(Table).Select(Filter)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each objTimer As Timer In objTimers
            objTimer.Dispose()
        Next
        objForms.AddRange(Application.OpenForms.Cast(Of Form)())
        For Each objForm As Form In objForms
            objForm.Dispose()
        Next
    End Sub
End Class
