''' <summary>
''' Covers saving an interview under a name, as prompted when it closes. Restart reads the XML files
''' anew, so the checks after it show what actually reached disk. Reopen goes main window, then
''' search, then reentry, with each handler registered before the modal click that shows its form.
''' </summary>
Public Class SavingTests
    Inherits AppTest

    <Fact>
    Public Sub ANewInterviewIsSavedUnderItsNameAndReadsBackAfterARestart()
        ' One second early, so the InsertDate range check below has a lower bound at or before the
        ' save.
        Dim dteStart As Date = Now.AddSeconds(-1)
        Interview(2, 1, "山田太郎", Sub(f)
                                    f.btnMonshin.PerformClick()
                                    Find(Of Button)(f.pnlCat2, "症状").PerformClick()
                                    ClickLink(f.gpbQuestions, "お子さんに熱はありますか")
                                    CType(f.gpbAnswer.Controls("Answer42"), RadioButton).Checked = True
                                End Sub)
        Restart()
        ' Found by its name alone, since Restart has discarded everything held in memory.
        Dim objPatient As DataRow = clsData.DataBase.Tables("Patient").Select("FileName='山田太郎'").Single()
        Assert.Equal({2, 1}, {objPatient("Type"), objPatient("LanguageID")})
        Assert.InRange(CDate(objPatient("InsertDate")), dteStart, Now)
        Assert.Equal({"42="}, Results(objPatient("ID")))
    End Sub

    ''' <summary>Reopens the interview saved as OldName from the search screen and saves it as NewName.</summary>
    Private Sub Reopen(ByVal OldName As String, ByVal NewName As String, ByVal Action As Action(Of frmMonshin))
        Dim objMain As frmMain = Start("Admin", "admin")
        ' frmMonshin's handler is set up inside this one, before btnReentry, whose click opens it
        ' modally; btnClose then runs only after the interview has closed.
        WhenShown(Of frmkensaku)(Sub(k)
                                     k.txtFileName.Text = OldName
                                     k.btnSearch.PerformClick()
                                     k.lstBrowser.Items(0).Selected = True
                                     WhenShown(Of frmMonshin)(Sub(f)
                                                                  Action(f)
                                                                  AnswerInputBox(NewName)
                                                                  f.btnClose.PerformClick()
                                                              End Sub)
                                     k.btnReentry.PerformClick()
                                     k.btnClose.PerformClick()
                                 End Sub)
        objMain.btnSearch.PerformClick()
    End Sub

    <Fact>
    Public Sub AReopenedInterviewIsUpdatedUnderItsNameAndSplitUnderAnother()
        Interview(1, 1, "Jones", ChooseFever("Answer1"))
        Dim dteFirst As Date = Saved("Patient").Single()("InsertDate")

        ' Cancel in the name prompt keeps the interview open, and OK then saves it.
        Reopen("Jones", "Jones", Sub(f)
                                     ChooseFever("Answer2")(f)
                                     ' At this point no other prompt handler exists, because
                                     ' Reopen registers its own only after Action returns, so this
                                     ' Cancel answers the first prompt.
                                     AnswerInputBox(Nothing)
                                     f.btnClose.PerformClick()
                                     ' Cancel leaves the interview open, and Reopen's own prompt
                                     ' handler then saves it.
                                     Assert.True(f.Visible)
                                 End Sub)
        Dim objRow As DataRow = Saved("Patient").Single()
        Assert.Equal({1, "Jones"}, {objRow("ID"), objRow("FileName")})
        ' Saving under the same name updates row 1 in place with a later InsertDate.
        Assert.True(objRow("InsertDate") > dteFirst)
        Assert.Equal({"2="}, Results(1))

        ' Under a new name, row 1 takes the new name and answers, while a new row keeps the old
        ' name, date and results: "1=" for ID 1, "2=" for the other.
        Reopen("Jones", "Jones 2", ChooseFever("Answer1"))
        Restart()
        Assert.Equal({"1="}, Results(1))
        Assert.Equal("Jones 2", clsData.DataBase.Tables("Patient").Select("ID=1").Single()("FileName"))
        Dim objOld As DataRow = clsData.DataBase.Tables("Patient").Select("ID<>1").Single()
        Assert.Equal("Jones", objOld("FileName"))
        Assert.Equal(objRow("InsertDate"), objOld("InsertDate"))
        Assert.Equal({"2="}, Results(objOld("ID")))
    End Sub
End Class
