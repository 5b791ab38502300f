''' <summary>
''' Covers frmkensaku, the search screen. Rows come either from AppTest.Interview or from Add, which
''' writes a patient through clsPatient with a chosen InsertDate so that date filters can be tried.
''' Listed reads the file-name column of the result list. Delete asks first through a MsgBox, so the
''' tests answer it ahead of each click. Some tests open the screen from the main window after
''' login, and others show frmkensaku on its own.
''' </summary>
Public Class SearchTests
    Inherits AppTest

    ''' <summary>Adds a saved interview, dated InsertDate, through the program's own class.</summary>
    Private Shared Sub Add(ByVal TypeID As Integer, ByVal LanguageID As Integer, ByVal FileName As String, ByVal InsertDate As Date)
        Dim objBL As New clsPatient.BusinessLogic
        Dim objPatient As New clsPatient.TransportObject
        ' FileName is set before add, while InsertDate is set only after it and written by Update,
        ' so the chosen date replaces whatever add stores.
        objPatient.Type = TypeID
        objPatient.LanguageID = LanguageID
        objPatient.FileName = FileName
        objBL.add(objPatient)
        objPatient.InsertDate = InsertDate
        objBL.Update(objPatient)
        ' Followed by clsData.Update so that the rows go through the same path as the program's
        ' own saves.
        clsData.Update()
    End Sub

    Private Shared Function Listed(ByVal k As frmkensaku) As String()
        ' Column 4 holds the file name; the columns after the first are date, type, language and
        ' name, as asserted below.
        Return k.lstBrowser.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(4).Text).ToArray()
    End Function

    <Fact>
    Public Sub SearchListsTheInterviewsAndDeletesTheChosenOneAfterAsking()
        Add(1, 1, "Smith", #1/15/2026 10:00:00 AM#)
        Add(2, 2, "王", #2/28/2026 6:00:00 PM#)
        Dim objMain As frmMain = Start("Admin", "admin")
        WhenShown(Of frmkensaku)(Sub(k)
                                     k.btnSearch.PerformClick()
                                     Assert.Equal({"Smith", "王"}, Listed(k))
                                     Dim objItem As ListViewItem = k.lstBrowser.Items(1)
                                     ' The type and language columns show each one's Desc rather
                                     ' than its ID.
                                     Assert.Equal({CStr(#2/28/2026 6:00:00 PM#), "小児科", "中国語", "王"}, objItem.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Select(Function(s) s.Text))
                                     objItem.Selected = True
                                     ' Answering No leaves both rows, and answering Yes removes
                                     ' the chosen one.
                                     AnswerMsgBox(DialogResult.No)
                                     k.btnDelete.PerformClick()
                                     Assert.Equal(2, k.lstBrowser.Items.Count)
                                     AnswerMsgBox(DialogResult.Yes)
                                     k.btnDelete.PerformClick()
                                     Assert.Equal({"Smith"}, Listed(k))
                                     k.btnClose.PerformClick()
                                 End Sub)
        objMain.btnSearch.PerformClick()
        ' Only the last two messages are checked, because Start's registration answered one
        ' earlier.
        Assert.Equal({"削除しますか？", "削除しますか？"}, Messages.Skip(Messages.Count - 2))
        Assert.Equal({"Smith"}, Saved("Patient").Select(Function(r) CStr(r("FileName"))))
    End Sub

    <Fact>
    Public Sub DeletingAnInterviewDeletesItsAnswersAndANewInterviewAfterARestartHasNone()
        Interview(1, 1, "Smith", ChooseFever("Answer1"))
        Interview(1, 1, "Jones", ChooseFever("Answer1"))
        Dim objMain As frmMain = Start("Admin", "admin")
        WhenShown(Of frmkensaku)(Sub(k)
                                     k.txtFileName.Text = "Jones"
                                     k.btnSearch.PerformClick()
                                     k.lstBrowser.Items(0).Selected = True
                                     AnswerMsgBox(DialogResult.Yes)
                                     k.btnDelete.PerformClick()
                                     k.btnClose.PerformClick()
                                 End Sub)
        objMain.btnSearch.PerformClick()
        ' Deleting Jones, patient 2, removed that patient's results from Data.xml as well, leaving
        ' only patient 1's.
        Assert.Equal({1}, Saved("Result").Select(Function(r) CInt(r("PatientID"))))
        Restart()
        Interview(1, 1, "Brown", Sub(f)
                                     f.btnYoushin.PerformClick()
                                     Assert.Empty(f.pnlAnswered.Controls)
                                 End Sub)
        ' After the restart, the new patient takes ID 2 again and carries none of the deleted
        ' patient's results.
        Assert.Equal(2, Saved("Patient", "FileName='Brown'").Single()("ID"))
        Assert.Empty(Saved("Result", "PatientID=2"))
    End Sub

    <Fact>
    Public Sub EachFilterNarrowsTheListAloneAndTogether()
        Add(1, 1, "A", #1/15/2026 10:00:00 AM#)
        Add(2, 1, "B", #2/28/2026 6:00:00 PM#)
        Add(1, 2, "C", #3/1/2026 9:00:00 AM#)
        ' Shown on its own, without the main window or a login.
        Dim k As New frmkensaku
        k.Show()
        Dim Search As Func(Of String, Integer, Integer, String, String()) =
            Function(strDates, intType, intLanguage, strName)
                ' Appending slashes makes Split give at least four parts, so a value with only a
                ' start year and month leaves both end boxes empty.
                Dim strParts() As String = (strDates & "///").Split("/"c)
                k.txtYearstart.Text = strParts(0)
                k.txtMonstart.Text = strParts(1)
                k.txtYearstop.Text = strParts(2)
                k.txtMonstop.Text = strParts(3)
                ' -1 filters on nothing, which the first search shows by listing all three.
                k.cmbClinicservice.SelectedValue = intType
                k.cmbSelectlanguage.SelectedValue = intLanguage
                k.txtFileName.Text = strName
                k.btnSearch.PerformClick()
                Return Listed(k)
            End Function
        Assert.Equal({"A", "B", "C"}, Search("", -1, -1, ""))
        ' A start month keeps the rows from that month on.
        Assert.Equal({"B", "C"}, Search("2026/2", -1, -1, ""))
        ' The end month counts to its last day.
        Assert.Equal({"A", "B"}, Search("//2026/2", -1, -1, ""))
        Assert.Equal({"A", "C"}, Search("", 1, -1, ""))
        Assert.Equal({"C"}, Search("", -1, 2, ""))
        Assert.Equal({"B"}, Search("", -1, -1, "B"))
        ' The filters combine, so all of them must match.
        Assert.Equal({"A"}, Search("2026/1/2026/2", 1, 1, "A"))
        ' The name C matches, but its language doesn't, so nothing is listed.
        Assert.Empty(Search("2026/1/2026/2", 1, 1, "C"))
    End Sub

    <Fact>
    Public Sub ReentryAndDeleteWithNothingChosenShowTheirError()
        Dim k As New frmkensaku
        k.Show()
        AnswerMsgBox()
        k.btnReentry.PerformClick()
        AnswerMsgBox()
        k.btnDelete.PerformClick()
        ' Messages holds exactly these two, because no Start ran before them.
        Assert.Equal({"1件を選択してください！", "1件を選択してください！"}, Messages)
    End Sub
End Class
