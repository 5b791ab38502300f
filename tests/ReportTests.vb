''' <summary>
''' Checks the report that btnHyouji builds from one interview. The report's data set, read from the
''' viewer's grid, holds only that patient's answered questions and results, in the language picked
''' in frmLanguageSelector rather than the interview's.
''' </summary>
Public Class ReportTests
    Inherits AppTest

    <Fact>
    Public Sub TheReportHoldsThePatientsAnsweredQuestionsInTheChosenLanguage()
        ' Another patient's answer, which the report leaves out.
        Interview(1, 2, "李", ChooseFever("Answer1"))
        Interview(2, 2, "張", Sub(f)
                                 ' For type 2, the three group buttons carry Tag 4, 5 and 6.
                                 Assert.Equal({4, 5, 6}, {f.btnYoushin.Tag, f.btnMonshin.Tag, f.btnSetsumei.Tag})
                                 f.btnYoushin.PerformClick()
                                 Find(Of Button)(f.pnlCat2, "基本情報").PerformClick()
                                 ClickLink(f.gpbQuestions, "お子さんの年齢を教えてください")
                                 f.gpbAnswer.Controls("Answer41").Text = "2〜5歳"
                                 Raise(f.gpbAnswer.Controls("Answer41"), "OnValidated")
                                 f.btnMonshin.PerformClick()
                                 Find(Of Button)(f.pnlCat2, "症状").PerformClick()
                                 ClickLink(f.gpbQuestions, "お子さんに熱はありますか")
                                 CType(f.gpbAnswer.Controls("Answer42"), RadioButton).Checked = True

                                 ' Registered before btnHyouji, because the language dialog is
                                 ' modal; it picks language 1, unlike the interview's language 2.
                                 WhenShown(Of frmLanguageSelector)(Sub(l)
                                                                       l.cmb.SelectedValue = 1
                                                                       l.btnOK.PerformClick()
                                                                   End Sub)
                                 f.btnHyouji.PerformClick()
                                 ' The viewer is found among the open forms after the click
                                 ' returns, so it isn't shown modally.
                                 Dim objViewer As frmViewer = Application.OpenForms.OfType(Of frmViewer)().Single()
                                 Dim objDS As DataSet = objViewer.crvReport.DataSource
                                 ' Only the two answered questions appear, ordered by Type.
                                 Assert.Equal({30, 31}, objDS.Tables("Question").Select("", "Type").Select(Function(r) CInt(r("ID"))))
                                 Assert.Equal({2}, objDS.Tables("Result").Select().Select(Function(r) CInt(r("PatientID"))).Distinct())
                                 For Each strTable As String In New String() {"QuestionLanguage", "AnswerLanguage"}
                                     Assert.Equal({1}, objDS.Tables(strTable).Select().Select(Function(r) CInt(r("LanguageID"))).Distinct())
                                 Next
                                 ' Closed so that Interview can go on to close and save.
                                 objViewer.Close()
                             End Sub)
    End Sub
End Class
