''' <summary>
''' Lets the user filter stored records by a month range of InsertDate, by Type, by LanguageID and
''' by file name, lists the matches, and opens or deletes one selected record. On load,
''' PopulateCombo binds both combo boxes to sorted copies of lookup tables from clsData.DataBase,
''' each given an extra -1 row that stands for no filter. The search button turns each filled
''' criterion into a filter expression, joins them with AND and passes the string to
''' clsPatient.BusinessLogic.selectPatient. fillList then rebuilds the list view from the returned
''' rows. Re-entry and delete both need exactly one selected list item and take its first column as
''' the record ID.
''' </summary>
Public Class frmkensaku
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub PopulateCombo()
        Dim dtTypeRcvd As DataTable
        Dim dtLanguageRcvd As DataTable

        ' Give them the ability to select all
        Dim objRowAll(1) As Object
        objRowAll(0) = -1 ' All Selected
        objRowAll(1) = "全て" ' All Selected

        'Diagnose
        dtTypeRcvd = clsData.DataBase.Tables("Type").Copy()
        dtTypeRcvd.Rows.Add(objRowAll)
        Dim dvTypeView As DataView
        dvTypeView = dtTypeRcvd.DefaultView
        ' An ascending sort on ID places the -1 row ahead of any non-negative IDs.
        dvTypeView.Sort = "ID"

        ' DefaultView is the same view that dvTypeView sorted, so the combo shows the sorted rows.
        cmbClinicservice.DataSource = dtTypeRcvd.DefaultView
        cmbClinicservice.ValueMember = "ID"
        cmbClinicservice.DisplayMember = "Desc"

        'Language
        dtLanguageRcvd = clsData.DataBase.Tables("Language").Copy()
        dtLanguageRcvd.Rows.Add(objRowAll)

        Dim dvLanguageView As DataView
        dvLanguageView = dtLanguageRcvd.DefaultView
        dvLanguageView.Sort = "ID"

        cmbSelectlanguage.DataSource = dvLanguageView
        cmbSelectlanguage.ValueMember = "ID"
        cmbSelectlanguage.DisplayMember = "Desc"

    End Sub

    Private Sub frmkensaku_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateCombo()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim objCollection As New Collection
        Dim dteConverted As Date

        'Look for date change
        If IsNumeric(txtYearstart.Text) And IsNumeric(txtMonstart.Text) Then
            dteConverted = DateSerial(CType(txtYearstart.Text, Integer), CType(txtMonstart.Text, Integer), 1)
            objCollection.Add("(InsertDate > #" & dteConverted & "#)")
        End If
        If IsNumeric(txtYearstop.Text) And IsNumeric(txtMonstop.Text) Then
            ' Day 1 of the following month ends the stop month, so its last day counts, e.g. 2004
            ' and 2 give DateSerial(2004, 3, 1) = 2004/03/01.
            dteConverted = DateSerial(CType(txtYearstop.Text, Integer), CType(txtMonstop.Text + 1, Integer), 1)
            objCollection.Add("(InsertDate < #" & dteConverted & "#)")
        End If

        ' Choosing the -1 row fails this test, so no Type condition is added.
        If (cmbClinicservice.SelectedValue > -1) Then
            objCollection.Add("(Type = " & cmbClinicservice.SelectedValue & ")")
        End If
        If (cmbSelectlanguage.SelectedValue > -1) Then
            objCollection.Add("(LanguageID = " & cmbSelectlanguage.SelectedValue & ")")
        End If
        If (txtFileName.Text <> "") Then
            ' Doubling each single quote keeps a name that contains an apostrophe inside the
            ' quoted literal.
            objCollection.Add("(FileName = '" & Replace(txtFileName.Text, "'", "''") & "')")
        End If

        Dim intCount As Integer
        Dim strFilter As String
        ' The conditions are joined in the order they were added, e.g. two give "A AND B"; with
        ' none, strFilter stays Nothing when it is passed on.
        For intCount = 1 To objCollection.Count
            strFilter = strFilter & objCollection.Item(intCount)
            If (intCount <> objCollection.Count) Then
                strFilter = strFilter & " AND "
            End If
        Next

        Dim objBL As clsPatient.BusinessLogic
        Dim objRows() As DataRow
        objBL = New clsPatient.BusinessLogic
        objRows = objBL.selectPatient(strFilter)
        fillList(objRows)
    End Sub

    ''' <summary>
    ''' The list is cleared first, so each search replaces the earlier results. clsFormMaker turns
    ''' the Type and LanguageID values into display text.
    ''' </summary>
    Private Sub fillList(ByVal objRows() As DataRow)
        Dim objForm As New clsFormMaker
        lstBrowser.Items.Clear()
        Dim objCurrentRow As DataRow
        For Each objCurrentRow In objRows
            Dim objItem As New System.Windows.Forms.ListViewItem(CStr(objCurrentRow("ID")))
            objItem.SubItems.Add(CStr(objCurrentRow("InsertDate")))
            objItem.SubItems.Add(CStr(objForm.getTypeLiteral(objCurrentRow("Type"))))
            objItem.SubItems.Add(CStr(objForm.getLanguageLiteral(objCurrentRow("LanguageID"))))
            objItem.SubItems.Add(CStr(objCurrentRow("FileName")))
            lstBrowser.Items.Add(objItem)
        Next
    End Sub

    Private Sub btnReentry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReentry.Click
        ' Both re-entry and delete act on a single record, so any other selection count stops here
        ' with an error box.
        If (lstBrowser.SelectedItems.Count <> 1) Then
            MsgBox("1件を選択してください！", MsgBoxStyle.Critical, "エラー！")
            Exit Sub
        End If

        Dim objBL As clsPatient.BusinessLogic
        Dim rtn As New clsPatient.TransportObject
        Dim objRows() As DataRow

        objBL = New clsPatient.BusinessLogic
        ' The first column of the selected item holds the ID. The first returned row is copied
        ' into the object passed to frmMonshin.
        objRows = objBL.selectPatient("ID=" & lstBrowser.SelectedItems.Item(0).Text)

        rtn.ID = objRows(0)("ID")
        rtn.InsertDate = objRows(0)("InsertDate")
        rtn.LanguageID = objRows(0)("LanguageID")
        rtn.Type = objRows(0)("Type")
        rtn.FileName = objRows(0)("FileName")
        ' The form is shown modally, so this handler waits until it closes.
        Dim frm As New frmMonshin(rtn, 1, False)
        frm.ShowDialog()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim objBL As clsPatient.BusinessLogic
        Dim objResponse As MsgBoxResult


        If (lstBrowser.SelectedItems.Count <> 1) Then
            MsgBox("1件を選択してください！", MsgBoxStyle.Critical, "エラー！")
            Exit Sub
        End If

        objResponse = MsgBox("削除しますか？", MsgBoxStyle.YesNo, "削除！")
        If (objResponse <> vbYes) Then
            Exit Sub
        End If

        Dim rtn As New clsPatient.TransportObject
        objBL = New clsPatient.BusinessLogic
        ' Only ID is set, so remove receives the key alone.
        rtn.ID = CType(lstBrowser.SelectedItems.Item(0).Text, Integer)
        objBL.remove(rtn)
        ' The item is dropped from the view directly instead of searching again, and
        ' clsData.Update runs after that.
        lstBrowser.SelectedItems.Item(0).Remove()

        clsData.Update()
    End Sub
End Class
