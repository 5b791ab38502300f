''' <summary>
''' Shows the answer options of one question for one patient as controls built at run time, and
''' writes every change straight to the answer store through clsAnswer.BusinessLogic. The
''' constructor only stores its arguments. The Load handler fetches the answer rows for
''' intQuestionID and passes them to ShowAnswer, which clears grpConsultation, creates controls for
''' each row by its Type column, restores saved answers and wires the handlers. Each save handler
''' reads the answer ID from the sender's Tag and the patient ID from objPatient, then calls add,
''' delete or Update. Options with a paired textbox or combo box enable that box only while they are
''' checked, and they find it by a Name equal to the answer ID; setColorAnswer repaints checked
''' options after each build and click.
''' </summary>
Public Class frmShyuso

    ''' <summary>
    ''' Only stores the arguments and reads nothing from the store, so all of these fields are in
    ''' place before Load uses them.
    ''' </summary>
    Public Sub New(ByVal Patient As clsPatient.TransportObject, ByVal QuestionID As Integer, ByRef Rows() As DataRow, ByVal Question As String, ByVal Language As Integer)
        MyBase.New()

        'Windows フォーム デザイナでは、この呼び出しが必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。
        intLanguage = Language
        intQuestionID = QuestionID
        strQuestion = Question
        objRows = Rows
        objPatient = Patient
    End Sub

    ''' <summary>
    ''' Holds the rows given to the constructor; inside ShowAnswer, its parameter of the same name
    ''' shadows this field.
    ''' </summary>
    Private objRows() As DataRow
    Private intQuestionID As Integer
    Private strQuestion As String
    ''' <summary>
    ''' Supplies the PatientID for every add, delete and Update, and the LanguageID for answer
    ''' captions.
    ''' </summary>
    Private objPatient As clsPatient.TransportObject

    ''' <summary>
    ''' Used only for the question title in the group caption; answer captions use the patient's
    ''' LanguageID instead.
    ''' </summary>
    Private intLanguage As Integer

    ''' <summary>
    ''' Reused for each control that ShowAnswer builds, so after the loop it refers to the last one;
    ''' handlers are attached per control with AddHandler and stay in place after it is reassigned.
    ''' </summary>
    Dim WithEvents objAnswer As System.Windows.Forms.Control

#Region "ShowAnswer"
    ''' <summary>
    ''' Wired to the Click event of every built answer control, so a click on any option refreshes
    ''' the highlight of all options.
    ''' </summary>
    Private Sub Answer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        setColorAnswer()
    End Sub
    ''' <summary>
    ''' Type 1 radio: checking it stores a record for this answer and patient, and unchecking it
    ''' deletes that record. All radios share grpConsultation and exclude each other, including type
    ''' 4 and 8 radios, so checking one raises CheckedChanged on the one checked before, and that
    ''' record is deleted.
    ''' </summary>
    Private Sub AnswerType1_CheckedChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objSystem As New clsAnswer.BusinessLogic
        Dim objTransportObject As New clsAnswer.TransportObject

        If sender.Checked Then
            objTransportObject.AnswerID = sender.tag
            objTransportObject.PatientID = objPatient.ID
            objSystem.add(objTransportObject)
        Else
            objTransportObject.AnswerID = sender.Tag
            objTransportObject.PatientID = objPatient.ID
            objSystem.delete(objTransportObject)
        End If
    End Sub
    ''' <summary>
    ''' Type 2 check box: same add and delete rule as type 1, but check boxes are independent, so
    ''' several answers to one question can be stored at once.
    ''' </summary>
    Private Sub AnswerType2_CheckedChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objSystem As New clsAnswer.BusinessLogic
        Dim objTransportObject As New clsAnswer.TransportObject

        objTransportObject.AnswerID = sender.tag
        objTransportObject.PatientID = objPatient.ID

        If sender.Checked Then
            objSystem.add(objTransportObject)
        Else
            objSystem.delete(objTransportObject)
        End If
    End Sub
    ''' <summary>
    ''' Used by the type 3 textbox and the type 7 combo box when they lose focus after validation.
    ''' Non-empty text is saved as Desc: add is tried first, and if it returns False the same object
    ''' goes to Update. Empty text deletes the record, so clearing the box removes the answer.
    ''' </summary>
    Private Sub AnswerType3_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objSystem As New clsAnswer.BusinessLogic
        Dim objTransportObject As New clsAnswer.TransportObject

        objTransportObject.AnswerID = sender.tag
        objTransportObject.PatientID = objPatient.ID
        objTransportObject.Desc = sender.text
        If sender.text <> "" Then
            If objSystem.add(objTransportObject) = False Then
                objSystem.Update(objTransportObject)
            End If
        Else
            objSystem.delete(objTransportObject)
        End If

    End Sub
    ''' <summary>
    ''' Used by type 4 radios, and also by type 8 radios and type 9 check boxes, whose paired
    ''' control is a combo box instead of a textbox.
    ''' </summary>
    Private Sub AnswerType4_CheckedChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objSystem As New clsAnswer.BusinessLogic
        Dim objTransportObject As New clsAnswer.TransportObject
        Dim objTextBox As Object


        ' The paired box is found by a Name equal to the sender's Tag; the option itself is named
        ' "Answer" plus the ID, so it never matches.
        For Each objTextBox In Me.grpConsultation.Controls
            If objTextBox.name = CStr(sender.tag) Then
                Exit For
            End If
        Next objTextBox

        ' Checking stores the answer without text and enables the box; unchecking deletes the
        ' record, then clears and disables the box, so text can't be typed for an option that
        ' isn't selected.
        If sender.Checked Then
            objTransportObject.AnswerID = sender.tag
            objTransportObject.PatientID = objPatient.ID
            objSystem.add(objTransportObject)
            objTextBox.Enabled = True
        Else
            objTransportObject.AnswerID = sender.Tag
            objTransportObject.PatientID = objPatient.ID
            objSystem.delete(objTransportObject)
            objTextBox.Text = ""
            objTextBox.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Fires when the paired textbox or combo loses focus. It only calls Update and never add,
    ''' relying on the record stored when the option was checked; the box is enabled only while its
    ''' option is checked.
    ''' </summary>
    Private Sub AnswerType4_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objSystem As New clsAnswer.BusinessLogic
        Dim objTransportObject As New clsAnswer.TransportObject

        objTransportObject.AnswerID = sender.tag
        objTransportObject.PatientID = objPatient.ID
        objTransportObject.Desc = sender.text
        objSystem.Update(objTransportObject)

    End Sub
    ''' <summary>
    ''' Type 5 check box with a textbox: the same steps as the type 4 pair, but check boxes don't
    ''' clear each other.
    ''' </summary>
    Private Sub AnswerType5_CheckedChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objSystem As New clsAnswer.BusinessLogic
        Dim objTransportObject As New clsAnswer.TransportObject
        Dim objTextBox As Object


        For Each objTextBox In Me.grpConsultation.Controls
            If objTextBox.name = CStr(sender.tag) Then
                Exit For
            End If
        Next objTextBox

        If sender.Checked Then
            objTransportObject.AnswerID = sender.tag
            objTransportObject.PatientID = objPatient.ID
            objSystem.add(objTransportObject)
            objTextBox.Enabled = True
        Else
            objTransportObject.AnswerID = sender.Tag
            objTransportObject.PatientID = objPatient.ID
            objSystem.delete(objTransportObject)
            objTextBox.Text = ""
            objTextBox.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Saves the type 5 textbox text with Update only, in the same way as AnswerType4_Validated.
    ''' </summary>
    Private Sub AnswerType5_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objSystem As New clsAnswer.BusinessLogic
        Dim objTransportObject As New clsAnswer.TransportObject

        objTransportObject.AnswerID = sender.tag
        objTransportObject.PatientID = objPatient.ID
        objTransportObject.Desc = sender.text
        objSystem.Update(objTransportObject)

    End Sub
    ''' <summary>
    ''' Attached to MouseDown of type 4 and 8 radios and type 9 check boxes. Clicking a radio can't
    ''' uncheck it, so a right click clears it here; setting Checked to False raises CheckedChanged,
    ''' whose handler deletes the record and clears the paired box.
    ''' </summary>
    Private Sub RadioUncheck_RightClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            If sender.Checked = True Then
                sender.Checked = False
                setColorAnswer()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the group from the rows in array order; each row needs ID, Type and Desc columns.
    ''' Type chooses the control: 1 radio, 2 check box, 3 label with textbox, 4 radio with textbox,
    ''' 5 check box with textbox, 6 link label, 7 label with combo, 8 radio with combo, 9 check box
    ''' with combo. An empty array leaves the group empty.
    ''' </summary>
    Private Sub ShowAnswer(ByVal objRows() As DataRow)
        Dim intType As Integer
        Dim intY As Integer
        Dim intOffsetY As Integer
        Dim objRow() As DataRow
        Dim objAnswerSystem As clsAnswer.BusinessLogic
        Dim objFormMaker As New clsFormMaker()
        Dim i As Integer
        Dim k As Short
        Dim blnChecked As Boolean
        Dim strAnswer As String
        Dim strDesc As String
        Dim lblQuestion As Label
        Dim txtBox As TextBox
        Dim cmbBox As ComboBox

        ' Clears the old controls first so that the name lookups and the coloring see only the
        ' controls for these rows.
        Call ClearPanel(Me.grpConsultation)

        objAnswerSystem = New clsAnswer.BusinessLogic
        intOffsetY = 0
        For k = 0 To objRows.Length - 1
            strDesc = objFormMaker.GetAnswerTranslation(objRows(k).Item("ID"), objPatient.LanguageID)
            intType = objRows(k).Item("Type")

            ' Exactly one stored row counts as answered and supplies its Desc, with DBNull
            ' becoming empty; zero or several rows are treated as unanswered.
            objRow = objAnswerSystem.getResult(objRows(k).Item("ID"), objPatient.ID)
            If objRow.Length = 1 Then
                blnChecked = True
                strAnswer = IIf(IsDBNull(objRow(0).Item("Desc")), "", objRow(0).Item("Desc"))
            Else
                blnChecked = False
                strAnswer = ""
            End If

            Select Case intType
                Case 1
                    objAnswer = New System.Windows.Forms.RadioButton
                    ' Checked is set before the handler is attached, so restoring a saved answer
                    ' doesn't trigger a save.
                    CType(objAnswer, System.Windows.Forms.RadioButton).Checked = blnChecked
                    strDesc = strDesc & objRows(k).Item("Desc")
                    ' Each row is 24 pixels tall. intOffsetY counts the extra rows used by earlier
                    ' text, label or combo lines. For example, at k = 2 after one type 4 row, y =
                    ' 12 + (2 + 1) * 24 = 84.
                    intY = 12 + (k + intOffsetY) * 24
                    AddHandler CType(objAnswer, System.Windows.Forms.RadioButton).CheckedChanged, AddressOf Me.AnswerType1_CheckedChange
                Case 2
                    objAnswer = New System.Windows.Forms.CheckBox
                    CType(objAnswer, System.Windows.Forms.CheckBox).Checked = blnChecked
                    strDesc = strDesc & objRows(k).Item("Desc")
                    intY = 12 + (k + intOffsetY) * 24
                    AddHandler CType(objAnswer, System.Windows.Forms.CheckBox).CheckedChanged, AddressOf Me.AnswerType2_CheckedChange
                Case 3
                    strDesc = strDesc & objRows(k).Item("Desc")
                    lblQuestion = New Label
                    lblQuestion.Text = lblQuestion.Text & strDesc
                    lblQuestion.Location = New Point(8, 12 + (k + intOffsetY) * 24)
                    lblQuestion.Size = New Size(720, 13)
                    lblQuestion.ForeColor = Color.Black
                    objAnswer = New System.Windows.Forms.TextBox
                    ' From here strDesc holds the saved answer, so the shared code below puts
                    ' it into the textbox instead of a caption.
                    strDesc = strAnswer
                    Me.grpConsultation.Controls.Add(lblQuestion)
                    ' The textbox sits 18 pixels below its label, and the offset step then pushes
                    ' later rows down by 24. At k = 0 with no offset, the label is at y 12, the
                    ' box is at y 30, and the next row lands at 12 + (1 + 1) * 24 = 60.
                    intY = 30 + (k + intOffsetY) * 24
                    intOffsetY = intOffsetY + 1
                    AddHandler objAnswer.Validated, AddressOf Me.AnswerType3_Validated
                Case 4
                    objAnswer = New System.Windows.Forms.RadioButton
                    CType(objAnswer, System.Windows.Forms.RadioButton).Checked = blnChecked
                    strDesc = strDesc & objRows(k).Item("Desc")
                    intY = 12 + (k + intOffsetY) * 24
                    txtBox = New System.Windows.Forms.TextBox
                    txtBox.Enabled = blnChecked
                    txtBox.Text = strAnswer
                    ' The paired textbox sits 18 pixels under its radio, in the extra row that the
                    ' offset step below accounts for.
                    txtBox.Location = New Point(8, 30 + (k + intOffsetY) * 24)
                    txtBox.Size = New Size(720, 19)
                    ' Name and Tag both hold the answer ID: the Name lets
                    ' AnswerType4_CheckedChange find this box, and the Tag gives its Validated
                    ' handler the AnswerID.
                    txtBox.Name = objRows(k).Item("ID")
                    txtBox.Tag = objRows(k).Item("ID")
                    intOffsetY = intOffsetY + 1
                    AddHandler txtBox.Validated, AddressOf Me.AnswerType4_Validated
                    AddHandler CType(objAnswer, System.Windows.Forms.RadioButton).CheckedChanged, AddressOf Me.AnswerType4_CheckedChange
                    AddHandler objAnswer.MouseDown, AddressOf Me.RadioUncheck_RightClick
                    Me.grpConsultation.Controls.Add(txtBox)
                Case 5
                    objAnswer = New System.Windows.Forms.CheckBox
                    CType(objAnswer, System.Windows.Forms.CheckBox).Checked = blnChecked
                    strDesc = strDesc & objRows(k).Item("Desc")
                    intY = 12 + (k + intOffsetY) * 24
                    txtBox = New System.Windows.Forms.TextBox
                    txtBox.Enabled = blnChecked
                    txtBox.Text = strAnswer
                    txtBox.Name = objRows(k).Item("ID")
                    txtBox.Location = New Point(8, 30 + (k + intOffsetY) * 24)
                    txtBox.Size = New Size(720, 19)
                    txtBox.Tag = objRows(k).Item("ID")
                    intOffsetY = intOffsetY + 1
                    AddHandler txtBox.Validated, AddressOf Me.AnswerType5_Validated
                    AddHandler CType(objAnswer, System.Windows.Forms.CheckBox).CheckedChanged, AddressOf Me.AnswerType5_CheckedChange
                    Me.grpConsultation.Controls.Add(txtBox)
                Case 6
                    ' Type 6 has no save handler; clicking it only recolors the options.
                    objAnswer = New System.Windows.Forms.LinkLabel
                    CType(objAnswer, System.Windows.Forms.LinkLabel).LinkColor = Color.Black
                    strDesc = strDesc & objRows(k).Item("Desc")
                    intY = 12 + (k + intOffsetY) * 24
                Case 7
                    ' The label starts at 50 and the combo is placed after intOffsetY is
                    ' incremented, at 43 + 24. With k = 0 and no offset, the label is at y 50 and
                    ' the combo at y 67.
                    intY = 50 + (k + intOffsetY) * 24
                    strDesc = strDesc & objRows(k).Item("Desc")
                    lblQuestion = New Label
                    lblQuestion.Text = lblQuestion.Text & strDesc
                    lblQuestion.Location = New Point(8, intY)
                    lblQuestion.Size = New Size(720, 13)
                    lblQuestion.ForeColor = Color.Black
                    Me.grpConsultation.Controls.Add(lblQuestion)
                    objAnswer = New System.Windows.Forms.ComboBox
                    strDesc = strAnswer
                    intOffsetY = intOffsetY + 1
                    intY = 43 + (k + intOffsetY) * 24
                    ' The combo items are the Desc values of the GetComboItems rows. The saved
                    ' answer becomes the combo's Text through strDesc, and AnswerType3_Validated
                    ' saves or deletes it as it does for a type 3 textbox.
                    objRow = objAnswerSystem.GetComboItems(objRows(k).Item("ID"))
                    For i = 0 To objRow.Length - 1
                        CType(objAnswer, System.Windows.Forms.ComboBox).Items.Add(objRow(i).Item("Desc"))
                    Next
                    AddHandler objAnswer.Validated, AddressOf Me.AnswerType3_Validated
                Case 8
                    objAnswer = New System.Windows.Forms.RadioButton
                    CType(objAnswer, System.Windows.Forms.RadioButton).Checked = blnChecked
                    strDesc = strDesc & objRows(k).Item("Desc")
                    intY = 12 + (k + intOffsetY) * 24
                    cmbBox = New System.Windows.Forms.ComboBox
                    cmbBox.Enabled = blnChecked
                    cmbBox.Text = strAnswer
                    ' The combo sits 31 pixels under its option. At k = 0 with no offset, the
                    ' radio is at y 12, the combo at y 43, and the next row starts at 12 + (1 + 1)
                    ' * 24 = 60.
                    cmbBox.Location = New Point(8, 43 + (k + intOffsetY) * 24)
                    cmbBox.Size = New Size(720, 19)
                    cmbBox.Name = objRows(k).Item("ID")
                    cmbBox.Tag = objRows(k).Item("ID")
                    objRow = objAnswerSystem.GetComboItems(objRows(k).Item("ID"))
                    For i = 0 To objRow.Length - 1
                        cmbBox.Items.Add(objRow(i).Item("Desc"))
                    Next
                    intOffsetY = intOffsetY + 1
                    AddHandler objAnswer.MouseDown, AddressOf Me.RadioUncheck_RightClick
                    ' Type 8 reuses the type 4 handlers, which work with a combo because they only
                    ' touch Name, Tag, Text and Enabled.
                    AddHandler cmbBox.Validated, AddressOf Me.AnswerType4_Validated
                    AddHandler CType(objAnswer, System.Windows.Forms.RadioButton).CheckedChanged, AddressOf Me.AnswerType4_CheckedChange
                    Me.grpConsultation.Controls.Add(cmbBox)
                Case 9
                    objAnswer = New System.Windows.Forms.CheckBox
                    CType(objAnswer, System.Windows.Forms.CheckBox).Checked = blnChecked
                    strDesc = strDesc & objRows(k).Item("Desc")
                    intY = 12 + (k + intOffsetY) * 24
                    cmbBox = New System.Windows.Forms.ComboBox
                    cmbBox.Enabled = blnChecked
                    cmbBox.Text = strAnswer
                    cmbBox.Location = New Point(8, 43 + (k + intOffsetY) * 24)
                    cmbBox.Size = New Size(720, 19)
                    cmbBox.Name = objRows(k).Item("ID")
                    cmbBox.Tag = objRows(k).Item("ID")
                    objRow = objAnswerSystem.GetComboItems(objRows(k).Item("ID"))
                    For i = 0 To objRow.Length - 1
                        cmbBox.Items.Add(objRow(i).Item("Desc"))
                    Next
                    intOffsetY = intOffsetY + 1
                    AddHandler objAnswer.MouseDown, AddressOf Me.RadioUncheck_RightClick
                    AddHandler cmbBox.Validated, AddressOf Me.AnswerType4_Validated
                    ' Type 9 check boxes also use the type 4 handlers, so they behave like type 5
                    ' but with a combo box.
                    AddHandler CType(objAnswer, System.Windows.Forms.CheckBox).CheckedChanged, AddressOf Me.AnswerType4_CheckedChange
                    Me.grpConsultation.Controls.Add(cmbBox)
            End Select

            ' Setup shared by every type; for types 3 and 7 strDesc now holds the saved answer,
            ' and for the others it holds the caption.
            objAnswer.ForeColor = Color.Black
            objAnswer.Location = New Point(8, intY)
            objAnswer.Size = New Size(720, 24)
            objAnswer.Text = strDesc
            ' Tag carries the answer ID, which every save handler stores as the AnswerID.
            objAnswer.Name = "Answer" & objRows(k).Item("ID")
            objAnswer.Tag = objRows(k).Item("ID")

            ' Every answer control gets this handler, including the textbox and combo of types 3
            ' and 7.
            AddHandler objAnswer.Click, AddressOf Me.Answer_Click
            Me.grpConsultation.Controls.Add(objAnswer)

        Next
        ' Colors the restored selections once all the controls exist.
        Call setColorAnswer()
    End Sub
    ''' <summary>
    ''' Only RadioButton and CheckBox controls are changed: checked ones turn dark gray, and the
    ''' others go back to the system control color. It scans the whole group, so it runs again after
    ''' any change to Checked.
    ''' </summary>
    Private Sub setColorAnswer()
        Dim objObject As Object

        For Each objObject In Me.grpConsultation.Controls
            If TypeOf (objObject) Is RadioButton Or TypeOf (objObject) Is CheckBox Then
                If objObject.Checked = True Then
                    objObject.BackColor = Color.DarkGray
                Else
                    objObject.BackColor = SystemColors.Control
                End If
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Count is read once when the loop starts, and index 0 is removed on each pass, because each
    ''' removal shifts the remaining controls down.
    ''' </summary>
    Private Sub ClearPanel(ByVal objPanel As Object)
        Dim i As Integer

        For i = 0 To objPanel.Controls.Count - 1
            objPanel.Controls.RemoveAt(0)
        Next
    End Sub
    Private Sub frmShyuso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objFormMaker As New clsFormMaker()

        ' The answer rows come from GetAnswer for the stored question ID, not from the rows given
        ' to the constructor.
        Call ShowAnswer(objFormMaker.GetAnswer(intQuestionID))
        ' The group title is the question translation for intLanguage, followed by strQuestion.
        grpConsultation.Text = objFormMaker.GetQuestionTranslation(intQuestionID, intLanguage) & strQuestion
    End Sub

    Private Sub grpConsultation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpConsultation.Enter

    End Sub

    ''' <summary>
    ''' Answers are saved by the control handlers as they change, so OK only closes the form.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
