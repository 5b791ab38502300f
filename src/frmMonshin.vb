''' <summary>
''' Builds a question-and-answer form for one patient at runtime from DataRow arrays returned by
''' clsFormMaker and clsAnswer.BusinessLogic. The data flows down three levels. A top button sets
''' intCat1 and fills pnlCat2 with category buttons. A category button fills gpbQuestions with link
''' labels. A question link fills gpbAnswer with answer controls whose Tag holds the answer ID. Each
''' answer change adds, updates or deletes a result row for objPatient.ID, and RefreshResults then
''' redraws pnlAnswered for the current intCat1. Unanswered type-4 questions are held in
''' colRequesteds and keep navigation disabled, while oldBackUP keeps the results as they were when
''' the form opened so btnClose can save them under the old name.
''' </summary>
Public Class frmMonshin
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These WithEvents fields are scratch references to the control most recently built; handlers
    ''' are attached with AddHandler, so each field only holds the last control created in its loop.
    ''' </summary>
    Private WithEvents objLink As LinkLabel
    Private WithEvents objCommand As Button
    Private WithEvents objAnswer As Control

#Region "Event Handlers"

    ''' <summary>
    ''' Opens frmShyuso modally for the question ID in the link's Tag, passing the link text and the
    ''' patient's language, then disposes it, redraws the results and marks the clicked link red.
    ''' </summary>
    Private Sub LinksNewWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim newfrmShyuso As New frmShyuso(objPatient, sender.tag, Nothing, sender.text, objPatient.LanguageID)
        newfrmShyuso.ShowDialog()
        newfrmShyuso.Dispose()
        RefreshResults()
        setColorQuestion(sender)
    End Sub

    ''' <summary>
    ''' Radio buttons cannot be cleared by a left click, so a right click does it. Setting Checked
    ''' to False raises CheckedChanged, which makes the wired type handler delete the stored result
    ''' before the colors are redrawn.
    ''' </summary>
    Private Sub RadioUncheck_RightClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If sender.Checked = True Then
                sender.Checked = False
                setColorAnswer()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the question list named by the link's Tag into gpbQuestions. For type-3 links that Tag
    ''' may have been remapped, and for other unlisted types it is the row's Type value. Both group
    ''' boxes take the link text as their caption.
    ''' </summary>
    Private Sub LinksSP_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objMonshinFunc As New clsFormMaker
        ShowQuestion(objMonshinFunc.GetQuestion(sender.tag))
        Me.gpbQuestions.Text = sender.text
        Me.gpbAnswerOut.Text = sender.text
        ClearPanel(Me.gpbAnswer)
    End Sub

    ''' <summary>
    ''' Does the same as LinksSP_Click for a category button and also highlights it. The answer
    ''' caption is blanked explicitly because ClearPanel only blanks it when the panel had children.
    ''' </summary>
    Private Sub Buttons_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objMonshinFunc As New clsFormMaker
        ShowQuestion(objMonshinFunc.GetQuestion(sender.tag))
        Me.gpbQuestions.Text = sender.text
        Me.gpbAnswerOut.Text = sender.text
        ClearPanel(Me.gpbAnswer)
        setColorCat2(sender)
        Me.gpbAnswer.Text = ""
    End Sub

    ''' <summary>
    ''' Saves the patient under a name typed by the user and closes the form; both branches end with
    ''' clsData.Update, which persists everything.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Dim objBL As New clsPatient.BusinessLogic
        Dim objTD As New clsPatient.TransportObject

        Dim objRow As DataRow
        Dim Temp() As Object, NewName As String

        ' InputBox returns an empty string on Cancel. For a patient with a stored name that
        ' cancels the close; with no stored name it saves as it is.
        NewName = InputBox("ファイル名を入力して下ださい。", "ファイル名！", objPatient.FileName)
        If NewName = "" And objPatient.FileName <> "" Then Exit Sub

        ' If they retype the name the same save is same ie no select new patient. '
        If objPatient.FileName = NewName Or bolNewPatient = True Then
            objPatient.FileName = NewName
            objPatient.InsertDate = Now
            objBL.Update(objPatient)
        Else

            ' Changed name: a new patient record is made under the old name, language, type and
            ' insert date. It receives the results as they were when the form opened, while the
            ' current record, carrying this session's edits, takes the new name.
            objTD.LanguageID = objPatient.LanguageID
            objTD.Type = objPatient.Type
            objTD.FileName = objPatient.FileName
            ' The loop below reads objTD.ID, so it relies on add having filled in the new record's
            ' ID; InsertDate is then restored with a second Update.
            objBL.add(objTD)
            objTD.InsertDate = objPatient.InsertDate 'dont want the new date'
            objBL.Update(objTD)

            'Go Through resuts and insert with new ID'
            For Each objRow In oldBackUP.Rows
                Temp = objRow.ItemArray
                ' The first column of each copied result row is replaced with the new patient ID;
                ' the remaining columns are kept as they were in the snapshot.
                Temp(0) = objTD.ID
                clsData.DataBase.Tables("Result").Rows.Add(Temp)
            Next

            'Update old file with name and new date'
            objPatient.FileName = NewName
            objPatient.InsertDate = Now 'set new time so it goes on top'
            objBL.Update(objPatient)

        End If


        clsData.Update()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shared by all three top buttons, whose Tags come from frmMonshin_Load. It stores the
    ''' category in intCat1 for RefreshResults, rebuilds pnlCat2 and empties the question and answer
    ''' panels. Captions are cleared explicitly since ClearPanel leaves them when a panel is already
    ''' empty.
    ''' </summary>
    Private Sub btnYoushin_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles btnSetsumei.Click, btnMonshin.Click, btnYoushin.Click

        Dim objMonshinFunc As New clsFormMaker

        ' clear answer text
        Me.gpbAnswerOut.Text = ""

        intCat1 = sender.tag

        ShowButtons(objMonshinFunc.GetCat2(sender.tag))

        ClearPanel(gpbAnswer)

        ClearPanel(gpbQuestions)

        Me.gpbAnswer.text = ""
        Me.gpbAnswered.text = sender.text

        RefreshResults()

        setColorCat1(sender)
    End Sub

    ''' <summary>
    ''' Loads the answer choices for the question ID in the link's Tag. The caption is the
    ''' translated question text for the patient's language followed by the link text.
    ''' </summary>
    Private Sub Links_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objMonshinFunc As New clsFormMaker
        ShowAnswer(objMonshinFunc.GetAnswer(sender.tag))
        Me.gpbAnswer.Text = objMonshinFunc.GetQuestionTranslation(sender.tag, objPatient.LanguageID) & sender.text
        setColorQuestion(sender)
    End Sub

    ''' <summary>
    ''' Wired to every answer control so the checked and unchecked background colors follow each
    ''' click.
    ''' </summary>
    Private Sub Answer_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        setColorAnswer()
    End Sub

    'when type 1 gets checkedchange'
    Private Sub AnswerType1_CheckedChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objBL As New clsAnswer.BusinessLogic
        Dim objTD As New clsAnswer.TransportObject

        ' All radio buttons sit in gpbAnswer together, so checking one unchecks any other. That
        ' raises this or the type-4 handler for it, which deletes its result, so only one
        ' radio-based result stays stored per answer list.
        If sender.Checked Then
            objTD.AnswerID = sender.tag
            objTD.PatientID = objPatient.ID
            objBL.add(objTD)
        Else
            objTD.AnswerID = sender.Tag
            objTD.PatientID = objPatient.ID
            objBL.delete(objTD)
        End If

        RefreshResults()
    End Sub

    'when type 2 gets checkedchange'
    Private Sub AnswerType2_CheckedChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objBL As New clsAnswer.BusinessLogic
        Dim objTD As New clsAnswer.TransportObject

        objTD.AnswerID = sender.tag
        objTD.PatientID = objPatient.ID

        If sender.Checked Then
            objBL.add(objTD)
        Else
            objBL.delete(objTD)
        End If

        RefreshResults()

    End Sub
    ' when type 3 undercontroll'
    Private Sub AnswerType3_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objBL As New clsAnswer.BusinessLogic
        Dim objTD As New clsAnswer.TransportObject

        objTD.AnswerID = sender.tag
        objTD.PatientID = objPatient.ID
        objTD.Desc = sender.text
        If sender.text <> "" Then
            If Not objBL.add(objTD) Then
                objBL.Update(objTD)
            End If
        Else
            objBL.delete(objTD)
        End If
        RefreshResults()
    End Sub

    ''' <summary>
    ''' Finds the detail box by Name, which is the bare answer ID, unlike the choice itself, which
    ''' is named "Answer" &amp; ID. Checking stores the result and enables the box; unchecking
    ''' deletes it and clears and disables the box. Types 8 and 9 reuse this handler.
    ''' </summary>
    Private Sub AnswerType4_CheckedChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objBL As New clsAnswer.BusinessLogic
        Dim objTD As New clsAnswer.TransportObject

        Dim objAType As Object
        For Each objAType In Me.gpbAnswer.Controls
            If objAType.name = CStr(sender.tag) Then Exit For
        Next

        If sender.Checked Then
            objTD.AnswerID = sender.tag
            objTD.PatientID = objPatient.ID
            objBL.add(objTD)
            objAType.Enabled = True
        Else
            objTD.AnswerID = sender.Tag
            objTD.PatientID = objPatient.ID
            objBL.delete(objTD)
            objAType.Text = ""
            objAType.Enabled = False
        End If

        RefreshResults()

    End Sub

    ''' <summary>
    ''' Only updates the Desc of an existing result. The detail box is enabled only while its choice
    ''' is checked, and the check adds the row first.
    ''' </summary>
    Private Sub AnswerType4_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objBL As New clsAnswer.BusinessLogic
        Dim objTD As New clsAnswer.TransportObject

        objTD.AnswerID = sender.tag
        objTD.PatientID = objPatient.ID
        objTD.Desc = sender.text
        objBL.Update(objTD)

        RefreshResults()
    End Sub

    ''' <summary>
    ''' Checkbox version of AnswerType4_CheckedChange with the same lookup by bare answer ID and the
    ''' same enable, clear and disable steps on the detail box.
    ''' </summary>
    Private Sub AnswerType5_CheckedChange(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim objBL As New clsAnswer.BusinessLogic
        Dim objTD As New clsAnswer.TransportObject

        Dim objAType As Object
        For Each objAType In Me.gpbAnswer.Controls
            If objAType.name = CStr(sender.tag) Then Exit For
        Next

        If sender.Checked Then
            objTD.AnswerID = sender.tag
            objTD.PatientID = objPatient.ID
            objBL.add(objTD)
            objAType.Enabled = True
        Else
            objTD.AnswerID = sender.Tag
            objTD.PatientID = objPatient.ID
            objBL.delete(objTD)
            objAType.Text = ""
            objAType.Enabled = False
        End If

        RefreshResults()


    End Sub

    ''' <summary>
    ''' Writes the detail text into the result that AnswerType5_CheckedChange added when the
    ''' checkbox was checked.
    ''' </summary>
    Private Sub AnswerType5_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim objBL As New clsAnswer.BusinessLogic
        Dim objTD As New clsAnswer.TransportObject

        objTD.AnswerID = sender.tag
        objTD.PatientID = objPatient.ID
        objTD.Desc = sender.text
        objBL.Update(objTD)

        RefreshResults()

    End Sub

    ''' <summary>
    ''' A type-6 link keeps its on/off state in its BackColor. DarkGray means stored, and ShowAnswer
    ''' sets it from the database, so the first click on a stored choice deletes it. setColorAnswer
    ''' ignores LinkLabels, so this color is not overwritten.
    ''' </summary>
    Private Sub AnswerType6_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim objBL As New clsAnswer.BusinessLogic
        Dim objTD As New clsAnswer.TransportObject

        objTD.AnswerID = sender.tag
        objTD.PatientID = objPatient.ID

        If sender.BackColor.Equals(Color.DarkGray) Then
            objBL.delete(objTD)
            sender.BackColor = System.Drawing.SystemColors.Control
        Else
            objBL.add(objTD)
            sender.BackColor = Color.DarkGray
        End If

        RefreshResults()
    End Sub

    ''' <summary>
    ''' Shows the language selector modally and then builds the report from the public field
    ''' intLanguage, which is read only after that dialog closes.
    ''' </summary>
    Private Sub btnHyouji_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHyouji.Click
        Dim objReport As New clsReport
        Dim frmLanguage As New frmLanguageSelector(objPatient.LanguageID)
        frmLanguage.ShowDialog(Me)
        Dim fmMonshinView As New frmViewer(objReport.GetPatientReport(objPatient, intLanguage))
        fmMonshinView.Show()

    End Sub

#End Region

#Region "Structure"

    ''' <summary>
    ''' DupeResults reads objPatient.ID, so it must run after objPatient is assigned.
    ''' </summary>
    Public Sub New(ByVal Patient As clsPatient.TransportObject, ByVal Type As Integer, ByVal NewPatient As Boolean)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call'
        bolNewPatient = NewPatient

        objPatient = Patient
        intType = Type
        DupeResults()

    End Sub

#End Region

#Region "Properties"

    ' used to store data for backup result... DO NOT DELTE!
    Private Sub DupeResults()
        ' Snapshots the patient's results at the time the form opens; btnClose copies these rows
        ' to the record kept under the old name.
        Dim objBL As New clsAnswer.BusinessLogic
        oldBackUP = objBL.dupeResults(objPatient.ID)
    End Sub

#End Region

#Region "Methods"


    ''' <summary>
    ''' Lays out one row per answer in gpbAnswer, pre-checked from stored results. The Select Case
    ''' decides the main control; the code after it sets the shared position, size, text, name and
    ''' tag.
    ''' </summary>
    Private Sub ShowAnswer(ByVal objRows() As DataRow)
        'creates the answer choices'
        ClearPanel(gpbAnswer)

        Dim boolChecked As Boolean
        Dim intType, intY, intHeight As Integer
        Dim objMonshinFunc As New clsFormMaker
        Dim objBL As New clsAnswer.BusinessLogic
        Dim drChecked() As DataRow
        Dim drItems() As DataRow
        Dim strDesc As String
        Dim strAnswer As String
        Dim sngRow As Short
        Dim intOffsetY As Integer
        Dim txtDetail4, txtDetail5 As TextBox
        Dim objLabel As Label
        Dim iCount As Integer
        Dim cmbDetail8, cmbDetail9 As ComboBox
        ' intOffsetY counts the extra lines taken by types 3, 4, 5, 7, 8 and 9. Each one pushes
        ' every later row down by 28 pixels.
        intOffsetY = 0

        ' Rows are 28 pixels apart from y=25. For example, if row 0 is type 4, its radio button
        ' sits at 25, its detail box at 46 and intOffsetY becomes 1, so row 1 is placed at
        ' 25+(1+1)*28=81.
        intHeight = 28

        For sngRow = 0 To objRows.Length - 1
            strDesc = objMonshinFunc.GetAnswerTranslation(objRows(sngRow).Item("ID"), objPatient.LanguageID)
            'tries to find if its been checked previously'
            intType = objRows(sngRow).Item("Type")

            drChecked = objBL.getResult(objRows(sngRow).Item("ID"), objPatient.ID)
            ' Only exactly one stored result counts as answered; none or several leave the control
            ' unchecked with no text.
            If drChecked.Length = 1 Then
                boolChecked = True
                strAnswer = IIf(IsDBNull(drChecked(0).Item("Desc")), "", drChecked(0).Item("Desc"))
            Else
                boolChecked = False
                strAnswer = ""
            End If

            intY = 25 + ((sngRow + intOffsetY) * intHeight)

            Select Case intType
                Case 1 ' radio button
                    objAnswer = New RadioButton
                    DirectCast(objAnswer, RadioButton).Checked = boolChecked
                    strDesc = strDesc & objRows(sngRow).Item("Desc")
                    AddHandler CType(objAnswer, RadioButton).CheckedChanged, AddressOf AnswerType1_CheckedChange
                    AddHandler DirectCast(objAnswer, RadioButton).MouseDown, AddressOf RadioUncheck_RightClick
                Case 2 ' checkbox
                    objAnswer = New CheckBox
                    DirectCast(objAnswer, CheckBox).Checked = boolChecked
                    strDesc = strDesc & objRows(sngRow).Item("Desc")
                    AddHandler CType(objAnswer, CheckBox).CheckedChanged, AddressOf AnswerType2_CheckedChange
                ' The prompt goes in a label at intY. The TextBox drops to 43+(row+offset)*28, and
                ' strDesc becomes the stored answer so the shared code after the Select fills the
                ' box with it rather than the prompt.
                Case 3 ' under controll, font not changing'
                    strDesc = strDesc & objRows(sngRow).Item("Desc")

                    objLabel = New Label
                    objLabel.Text = objLabel.Text + strDesc
                    objLabel.Location = New Point(8, intY)
                    objLabel.Size = New System.Drawing.Size(720, 13)
                    objLabel.ForeColor = Color.Black

                    objAnswer = New TextBox
                    strDesc = strAnswer
                    gpbAnswer.Controls.Add(objLabel)

                    intY = 43 + ((sngRow + intOffsetY) * intHeight)
                    intOffsetY = intOffsetY + 1
                    AddHandler CType(objAnswer, TextBox).Validated, AddressOf AnswerType3_Validated

                Case 4 ' radio button +Box
                    objAnswer = New RadioButton
                    DirectCast(objAnswer, RadioButton).Checked = boolChecked
                    strDesc = strDesc & objRows(sngRow).Item("Desc")

                    txtDetail4 = New TextBox
                    txtDetail4.Enabled = boolChecked
                    txtDetail4.Text = strAnswer
                    txtDetail4.Location = New System.Drawing.Point(8, 46 + ((sngRow + intOffsetY) * intHeight))
                    txtDetail4.Size = New System.Drawing.Size(720, 19)
                    ' The bare answer ID as Name is what AnswerType4_CheckedChange searches for to
                    ' find this box.
                    txtDetail4.Name = objRows(sngRow).Item("ID")
                    txtDetail4.Tag = objRows(sngRow).Item("ID")

                    intOffsetY = intOffsetY + 1
                    AddHandler DirectCast(objAnswer, RadioButton).MouseDown, AddressOf RadioUncheck_RightClick
                    AddHandler txtDetail4.Validated, AddressOf AnswerType4_Validated
                    AddHandler CType(objAnswer, RadioButton).CheckedChanged, AddressOf AnswerType4_CheckedChange
                    gpbAnswer.Controls.Add(txtDetail4)
                Case 5 ' checkbox + Box
                    objAnswer = New CheckBox
                    DirectCast(objAnswer, CheckBox).Checked = boolChecked
                    strDesc = strDesc & objRows(sngRow).Item("Desc")

                    txtDetail5 = New TextBox
                    txtDetail5.Enabled = boolChecked
                    txtDetail5.Text = strAnswer
                    txtDetail5.Name = objRows(sngRow).Item("ID")
                    txtDetail5.Location = New System.Drawing.Point(8, 46 + ((sngRow + intOffsetY) * intHeight))
                    txtDetail5.Size = New System.Drawing.Size(720, 19)
                    txtDetail5.Tag = objRows(sngRow).Item("ID")

                    intOffsetY = intOffsetY + 1
                    AddHandler txtDetail5.Validated, AddressOf AnswerType5_Validated
                    AddHandler CType(objAnswer, CheckBox).CheckedChanged, AddressOf AnswerType5_CheckedChange
                    gpbAnswer.Controls.Add(txtDetail5)
                Case 6 'Click
                    objAnswer = New LinkLabel
                    If boolChecked = True Then
                        objAnswer.BackColor = Color.DarkGray
                    End If
                    DirectCast(objAnswer, LinkLabel).LinkColor = Color.Black
                    strDesc = strDesc & objRows(sngRow).Item("Desc")
                    AddHandler objAnswer.Click, AddressOf AnswerType6_Click
                ' Like type 3, but with a ComboBox filled from GetComboItems. It shares the type-3
                ' Validated handler, so typed or picked text is saved the same way.
                Case 7
                    strDesc = strDesc & objRows(sngRow).Item("Desc")
                    objLabel = New Label
                    objLabel.Text = objLabel.Text + strDesc
                    objLabel.Location = New Point(8, intY + 3)
                    objLabel.Size = New System.Drawing.Size(720, 13)
                    objLabel.ForeColor = Color.Black
                    gpbAnswer.Controls.Add(objLabel)
                    objAnswer = New ComboBox
                    strDesc = strAnswer
                    intY = 45 + ((sngRow + intOffsetY) * intHeight)
                    intOffsetY = intOffsetY + 1

                    drItems = objBL.GetComboItems(objRows(sngRow).Item("ID"))
                    For iCount = 0 To drItems.Length - 1
                        CType(objAnswer, ComboBox).Items.Add(drItems(iCount).Item("Desc"))
                    Next

                    AddHandler CType(objAnswer, ComboBox).Validated, AddressOf AnswerType3_Validated

                ' ComboBox counterpart of type 4. The detail list is filled from GetComboItems and
                ' wired to the type-4 handlers, which find it by its bare-ID Name.
                Case 8 ' radio button +BoxList
                    objAnswer = New RadioButton
                    DirectCast(objAnswer, RadioButton).Checked = boolChecked
                    strDesc = strDesc & objRows(sngRow).Item("Desc")

                    cmbDetail8 = New ComboBox
                    cmbDetail8.Enabled = boolChecked
                    cmbDetail8.Text = strAnswer
                    cmbDetail8.Location = New System.Drawing.Point(8, 46 + ((sngRow + intOffsetY) * intHeight))
                    cmbDetail8.Size = New System.Drawing.Size(720, 19)
                    cmbDetail8.Name = objRows(sngRow).Item("ID")
                    cmbDetail8.Tag = objRows(sngRow).Item("ID")

                    ' add the expansion information to the dropdown 
                    drItems = objBL.GetComboItems(objRows(sngRow).Item("ID"))
                    For iCount = 0 To drItems.Length - 1
                        cmbDetail8.Items.Add(drItems(iCount).Item("Desc"))

                    Next

                    intOffsetY = intOffsetY + 1
                    AddHandler DirectCast(objAnswer, RadioButton).MouseDown, AddressOf RadioUncheck_RightClick
                    AddHandler cmbDetail8.Validated, AddressOf AnswerType4_Validated
                    AddHandler CType(objAnswer, RadioButton).CheckedChanged, AddressOf AnswerType4_CheckedChange
                    gpbAnswer.Controls.Add(cmbDetail8)

                ' Checkbox with a detail list, wired to the type-4 and right-click handlers, which
                ' work on it through the late-bound Checked property.
                Case 9 ' checkbox + BoxList
                    objAnswer = New CheckBox
                    DirectCast(objAnswer, CheckBox).Checked = boolChecked
                    strDesc = strDesc & objRows(sngRow).Item("Desc")

                    cmbDetail9 = New ComboBox
                    cmbDetail9.Enabled = boolChecked
                    cmbDetail9.Text = strAnswer
                    cmbDetail9.Location = New System.Drawing.Point(8, 46 + ((sngRow + intOffsetY) * intHeight))
                    cmbDetail9.Size = New System.Drawing.Size(720, 19)
                    cmbDetail9.Name = objRows(sngRow).Item("ID")
                    cmbDetail9.Tag = objRows(sngRow).Item("ID")

                    ' add the expansion information to the dropdown 
                    drItems = objBL.GetComboItems(objRows(sngRow).Item("ID"))
                    For iCount = 0 To drItems.Length - 1
                        cmbDetail9.Items.Add(drItems(iCount).Item("Desc"))

                    Next

                    intOffsetY = intOffsetY + 1
                    AddHandler DirectCast(objAnswer, CheckBox).MouseDown, AddressOf RadioUncheck_RightClick
                    AddHandler cmbDetail9.Validated, AddressOf AnswerType4_Validated
                    AddHandler CType(objAnswer, CheckBox).CheckedChanged, AddressOf AnswerType4_CheckedChange
                    gpbAnswer.Controls.Add(cmbDetail9)

            End Select

            objAnswer.ForeColor = Color.Black
            objAnswer.Location = New System.Drawing.Point(8, intY)
            objAnswer.Size = New System.Drawing.Size(720, 28)
            objAnswer.Text = strDesc
            ' The "Answer" prefix keeps this Name distinct from any detail box, which is named by
            ' the bare ID.
            objAnswer.Name = "Answer" & objRows(sngRow).Item("ID")
            objAnswer.Tag = objRows(sngRow).Item("ID")

            ' have to do down heare because radiobuttons droppping events
            AddHandler objAnswer.Click, AddressOf Answer_Click

            gpbAnswer.Controls.Add(objAnswer)

        Next

        setColorAnswer()


    End Sub

    ''' <summary>
    ''' Rows 0 to 7 go in a left column at x=32. Later rows go at x=402 with y restarting; for
    ''' example, row 9 lands at y=20+32*(9-8)=52.
    ''' </summary>
    Private Sub ShowQuestion(ByVal objRows() As DataRow)
        Dim intPos, intOffset As Integer
        Dim sngRow As Short

        ClearPanel(gpbQuestions)

        For sngRow = 0 To objRows.Length - 1

            intPos = IIf((sngRow > 7), 402, 32)
            intOffset = IIf((sngRow > 7), 8, 0)
            objLink = New LinkLabel()

            objLink.ForeColor = System.Drawing.Color.GhostWhite
            objLink.LinkColor = Color.Black
            objLink.Location = New System.Drawing.Point(intPos, 20 + (32 * (sngRow - intOffset)))
            objLink.Size = New System.Drawing.Size(368, 32)
            objLink.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            objLink.Name = "LinkLabel" & objRows(sngRow).Item("ID")
            objLink.Text = objRows(sngRow).Item("Desc")
            objLink.Tag = objRows(sngRow).Item("ID")
            objLink.Visible = True

            ' The question type picks the click behaviour. Type 0 shows answers, type 1 opens a
            ' separate dialog, and type 2 gets no handler. Type 3 opens a sub-list, with Tags 18
            ' and 158 replaced by 39 and 40. Type 4 is required, and any other type opens the
            ' question list whose ID equals the Type value.
            Select Case objRows(sngRow).Item("Type")
                Case 0
                    AddHandler objLink.Click, AddressOf Links_Click
                Case 1
                    AddHandler objLink.Click, AddressOf LinksNewWindow_Click
                Case 2
                Case 3
                    If objLink.Tag = 18 Then
                        objLink.Tag = 39
                    End If
                    If objLink.Tag = 158 Then
                        objLink.Tag = 40
                    End If
                    AddHandler objLink.Click, AddressOf LinksSP_Click
                Case 4
                    Dim objBL As New clsAnswer.BusinessLogic
                    AddHandler objLink.Click, AddressOf Links_Click
                    ' An unanswered required question disables every navigation button, is colored
                    ' LightCoral and is recorded in colRequesteds under its ID as key.
                    If objBL.IsAnswered(objLink.Tag, objPatient.ID) = False Then
                        DisableButtons()
                        objLink.BackColor = Color.LightCoral
                        colRequesteds.Add(objLink.Tag, objLink.Tag)
                    End If
                Case Else
                    objLink.Tag = objRows(sngRow).Item("Type")
                    AddHandler objLink.Click, AddressOf LinksSP_Click
            End Select

            gpbQuestions.Controls.Add(objLink)

        Next
    End Sub

    ''' <summary>
    ''' Stacks one category button per row, 24 pixels apart from y=5, each tagged with its category
    ''' ID for Buttons_Click.
    ''' </summary>
    Private Sub ShowButtons(ByVal objRows() As DataRow)
        Dim sngRow As Short

        ClearPanel(pnlCat2)

        For sngRow = 0 To objRows.Length - 1

            objCommand = New Button()

            objCommand.Size = New System.Drawing.Size(96, 24)
            objCommand.Location = New System.Drawing.Point(20, 5 + sngRow * 24)
            objCommand.Text = objRows(sngRow).Item("Desc")
            objCommand.Name = "btn" & objRows(sngRow).Item("ID")
            objCommand.Tag = objRows(sngRow).Item("ID")
            objCommand.Visible = True
            AddHandler objCommand.Click, AddressOf Buttons_Click
            pnlCat2.Controls.Add(objCommand)

        Next

    End Sub

    ''' <summary>
    ''' intLen counts labels already placed, so each new label sits at 5+intLen*24. For example, a
    ''' question with two results fills y=5, 29 and 53, and the next header goes at 77.
    ''' </summary>
    Private Sub ShowResults(ByVal objRows() As DataRow)
        ClearPanel(pnlAnswered)

        Dim objResultRows() As DataRow
        Dim ilabel As Label
        Dim objBL As New clsAnswer.BusinessLogic
        Dim sngRow As Short
        Dim intLen As Integer
        Dim iCount, iCount1 As Integer

        For sngRow = 0 To objRows.Length - 1

            ' Questions with no stored results are skipped entirely, so only answered questions
            ' appear under their gray header.
            objResultRows = objBL.getResults(objRows(sngRow).Item("ID"), objPatient.ID)
            If objResultRows.Length > 0 Then

                ilabel = New Label()
                ilabel.Size = New System.Drawing.Size(720, 24)
                ilabel.Location = New System.Drawing.Point(20, 5 + intLen * 24)
                ilabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                intLen = intLen + 1
                ilabel.Text = objRows(sngRow).Item("Desc")
                ilabel.BackColor = Color.DarkGray
                ilabel.Name = "question" & objRows(sngRow).Item("ID")
                ilabel.Tag = objRows(sngRow).Item("ID")
                ilabel.Visible = True
                pnlAnswered.Controls.Add(ilabel)

                ' check question off requirements if needbe
                For iCount1 = colRequesteds.Count To 1 Step -1
                    If (objRows(sngRow).Item("ID") = colRequesteds.Item(iCount1)) Then
                        colRequesteds.Remove(iCount1)
                        If colRequesteds.Count = 0 Then
                            EnableButtons()
                        End If
                    End If
                Next
                For iCount = 0 To objResultRows.Length - 1

                    ilabel = New Label()
                    ilabel.Size = New System.Drawing.Size(680, 24)
                    ilabel.Location = New System.Drawing.Point(60, 5 + intLen * 24)
                    intLen = intLen + 1
                    ' Answer text, followed by " - " and the stored detail when that column is not
                    ' DBNull.
                    ilabel.Text = objBL.GetAnswerText(objResultRows(iCount).Item("AnswerID")) & _
                                            IIf(IsDBNull(objResultRows(iCount).Item("Desc")), "", "  -  " & objResultRows(iCount).Item("Desc"))
                    ilabel.Name = "answer" & objResultRows(iCount).Item("AnswerID")
                    ilabel.Tag = objResultRows(iCount).Item("AnswerID")
                    ilabel.Visible = True
                    pnlAnswered.Controls.Add(ilabel)

                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' The parameter is late-bound, so any control with Controls and Text works, such as the group
    ''' boxes and panels passed here.
    ''' </summary>
    Private Sub ClearPanel(ByVal objPanel As Object)
        Dim iCount As Integer
        ' The count is fixed when the loop starts, and disposing index 0 removes it, so the rest
        ' shift down. With no child controls the loop never runs and the caption is left as it is.
        For iCount = 0 To objPanel.Controls.Count - 1
            objPanel.Controls(0).Dispose()
            objPanel.text = ""
        Next
    End Sub

    ''' <summary>
    ''' Uses the top category stored in intCat1 by btnYoushin_Click, so the results shown follow
    ''' whichever top button was clicked last.
    ''' </summary>
    Private Sub RefreshResults()
        Dim objBL As New clsAnswer.BusinessLogic
        ShowResults(objBL.GetParentalQuestions(intCat1, objPatient.ID))
    End Sub

    ''' <summary>
    ''' Only radio buttons and checkboxes are recolored, DarkGray when checked; type-6 links keep
    ''' the color their click handler set.
    ''' </summary>
    Private Sub setColorAnswer()
        Dim objAType As Object
        For Each objAType In Me.gpbAnswer.Controls
            If TypeOf objAType Is RadioButton _
            Or TypeOf objAType Is CheckBox Then
                If objAType.Checked Then
                    objAType.BackColor = Color.DarkGray
                Else
                    objAType.BackColor = System.Drawing.SystemColors.Control
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks the clicked link red and resets every other link in gpbQuestions to black.
    ''' </summary>
    Private Sub setColorQuestion(ByRef Clicked As LinkLabel)
        Dim objAType As Object
        For Each objAType In Me.gpbQuestions.Controls
            If TypeOf objAType Is LinkLabel Then
                If objAType Is Clicked Then
                    objAType.LinkColor = Color.Red
                Else
                    objAType.LinkColor = Color.Black
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Highlights the clicked category button and resets the rest of pnlCat2 to the system control
    ''' color.
    ''' </summary>
    Private Sub setColorCat2(ByRef Clicked As Button)
        Dim objAType As Object
        For Each objAType In Me.pnlCat2.Controls
            If TypeOf objAType Is Button Then
                If objAType Is Clicked Then
                    objAType.backcolor = Color.DarkGray
                Else
                    objAType.backcolor = System.Drawing.SystemColors.Control
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Scans only the form's direct children, so every Button placed directly on the form is reset
    ''' except the one clicked.
    ''' </summary>
    Private Sub setColorCat1(ByRef Clicked As Button)
        Dim objAType As Object
        For Each objAType In Me.Controls
            If TypeOf objAType Is Button Then
                If objAType Is Clicked Then
                    objAType.backcolor = Color.DarkGray
                Else
                    objAType.backcolor = System.Drawing.SystemColors.Control
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Locks category and top-level navigation while a required question is unanswered;
    ''' EnableButtons is its exact reverse, called from ShowResults.
    ''' </summary>
    Private Sub DisableButtons()
        Dim objAType As Object
        For Each objAType In Me.pnlCat2.Controls
            objAType.Enabled = False
        Next
        Me.btnClose.Enabled = False
        Me.btnHyouji.Enabled = False
        Me.btnMonshin.Enabled = False
        Me.btnSetsumei.Enabled = False
        Me.btnYoushin.Enabled = False
    End Sub

    Private Sub EnableButtons()
        Dim objAType As Object
        For Each objAType In Me.pnlCat2.Controls
            objAType.Enabled = True
        Next
        Me.btnClose.Enabled = True
        Me.btnHyouji.Enabled = True
        Me.btnMonshin.Enabled = True
        Me.btnSetsumei.Enabled = True
        Me.btnYoushin.Enabled = True
    End Sub


#End Region

#Region "Global Variables"
    Private previousRow As Boolean
    Private objPatient As clsPatient.TransportObject
    Private intType As Integer
    ''' <summary>
    ''' IDs of required questions still unanswered in the current list; it is filled by ShowQuestion
    ''' and emptied by ShowResults.
    ''' </summary>
    Private colRequesteds As New Collection
    Public intLanguage As Integer
    Private oldBackUP As DataTable
    Private bolNewPatient As Boolean
    ''' <summary>
    ''' The top category last chosen; RefreshResults passes it to GetParentalQuestions.
    ''' </summary>
    Private intCat1 As Integer

#End Region


    Private Sub gpbQuestions_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gpbQuestions.Enter

    End Sub
    ' populates buttons with their Youshin, Monshin and Setsumei ID's from Cat1, languageID independant'
    Private Sub frmMonshin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' do database grab'
        Dim Cat1Row() As DataRow
        ' Load runs after the constructor, so objPatient is set. The first three matching Cat1
        ' rows, in Select order, supply the three top buttons' IDs, so at least three rows must
        ' match the patient's Type.
        Cat1Row = clsData.DataBase.Tables("Cat1").Select("MedID = " & objPatient.Type)

        Me.btnYoushin.Tag = Cat1Row(0).Item("ID")
        Me.btnMonshin.Tag = Cat1Row(1).Item("ID")
        Me.btnSetsumei.Tag = Cat1Row(2).Item("ID")

    End Sub

    Private Sub gpbAnswer_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gpbAnswer.Enter


    End Sub
End Class
