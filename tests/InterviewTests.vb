''' <summary>
''' Drives frmMonshin as a user would, through AppTest.Interview: each test opens a new interview
''' from the main window and clicks group buttons, category buttons, question links and answer
''' controls. It then checks both what the form shows and what clsData holds in the Result table.
''' Results change as soon as an answer changes, so Results() can be asserted in the middle of an
''' interview. Text answers reach the data only through their Validated event, which the tests raise
''' by hand because no focus ever moves. Interview saves each one under the given name once the
''' action returns.
''' </summary>
Public Class InterviewTests
    Inherits AppTest

    <Fact>
    Public Sub AnInterviewShowsAnswersInThePatientsLanguageAndListsWhatIsAnswered()
        ' Language 2 makes each answer read as the patient's language, a slash, then Japanese, as
        ' the asserts below show.
        Interview(1, 2, "王", Sub(f)
                                 f.btnYoushin.PerformClick()
                                 ' btnYoushin fills pnlCat2 with that group's category buttons,
                                 ' and a category button fills gpbQuestions with its links.
                                 Assert.Equal({"症状", "主訴"}, Texts(f.pnlCat2))
                                 Find(Of Button)(f.pnlCat2, "症状").PerformClick()
                                 ' The bracketed heading is listed among the links, although
                                 ' clicking it opens no answer (see
                                 ' QuestionLinksOpenOtherListsAndHeadingsDoNothing).
                                 Assert.Equal({"【現在の症状】", "熱はありますか", "どんな症状がありますか", "いつから症状がありますか", "お腹の調子はどうですか"}, Texts(f.gpbQuestions))
                                 ClickLink(f.gpbQuestions, "熱はありますか")
                                 Assert.Equal("您发烧吗？ / 熱はありますか", f.gpbAnswer.Text)
                                 Assert.Equal("是 / はい", f.gpbAnswer.Controls("Answer1").Text)
                                 CType(f.gpbAnswer.Controls("Answer1"), RadioButton).Checked = True
                                 ' pnlAnswered shows the question and then its answer, both in
                                 ' Japanese only.
                                 Assert.Equal({"熱はありますか", "はい"}, Texts(f.pnlAnswered))
                             End Sub)
        ' Saved reads Data.xml itself, so this shows the result reached the file once the
        ' interview was saved, under patient 1, the first one added.
        Assert.Single(Saved("Result", "PatientID=1 AND AnswerID=1"))
    End Sub

    <Fact>
    Public Sub EachAnswerTypeAddsUpdatesAndClearsItsResult()
        Interview(1, 1, "Smith", Sub(f)
                                     f.btnYoushin.PerformClick()
                                     Find(Of Button)(f.pnlCat2, "症状").PerformClick()
                                     ' Returns Object, so the late-bound calls below can set
                                     ' Checked or Text on any kind of control without a cast.
                                     Dim A As Func(Of String, Object) = Function(strName) f.gpbAnswer.Controls(strName)
                                     ClickLink(f.gpbQuestions, "熱はありますか")
                                     ' A radio answer stores an empty Desc, hence "1=".
                                     A("Answer1").Checked = True
                                     Assert.Equal({"1="}, Results())
                                     ' Answer2 replaces Answer1's row rather than adding to it,
                                     ' and it also brings up the temperature box Answer3 with its
                                     ' label.
                                     A("Answer2").Checked = True
                                     Assert.Equal({"2="}, Results())
                                     Assert.Equal("Body temperature (°C) / 体温（℃）", f.gpbAnswer.Controls.OfType(Of Label)().Single().Text)
                                     A("Answer3").Text = "38.5"
                                     Raise(A("Answer3"), "OnValidated")
                                     A("Answer3").Text = "39"
                                     ' Two validations leave one row holding the latest text: 38.5
                                     ' then 39 gives "3=39", not two rows.
                                     Raise(A("Answer3"), "OnValidated")
                                     Assert.Equal({"2=", "3=39"}, Results())
                                     A("Answer3").Text = ""
                                     ' Validating an empty box removes that answer's row.
                                     Raise(A("Answer3"), "OnValidated")
                                     Assert.Equal({"2="}, Results())

                                     ClickLink(f.gpbQuestions, "どんな症状がありますか")
                                     A("Answer4").Checked = True
                                     ' The checkbox and the answer link each add a row of their
                                     ' own, 4 and 6.
                                     ClickLink(f.gpbAnswer, "I have a headache / 頭が痛い")
                                     Assert.Equal({"2=", "4=", "6="}, Results())
                                     A("Answer4").Checked = False
                                     ' A second click on the same link takes its row away again.
                                     ClickLink(f.gpbAnswer, "I have a headache / 頭が痛い")
                                     Assert.Equal({"2="}, Results())
                                     ' Checking Answer7 enables the free-text box named "7", whose
                                     ' validated text becomes 7's Desc.
                                     A("Answer7").Checked = True
                                     Assert.True(A("7").Enabled)
                                     A("7").Text = "めまい"
                                     Raise(A("7"), "OnValidated")
                                     Assert.Equal({"2=", "7=めまい"}, Results())
                                     ' Unchecking disables the box and removes 7's row, even
                                     ' though the box still holds text.
                                     A("Answer7").Checked = False
                                     Assert.False(A("7").Enabled)
                                     Assert.Equal({"2="}, Results())

                                     ClickLink(f.gpbQuestions, "いつから症状がありますか")
                                     ' A combo answer offers a fixed item list, and the validated
                                     ' choice becomes the Desc.
                                     Assert.Equal(New Object() {"今日", "昨日", "2〜3日前", "1週間以上前"}, CType(A("Answer8"), ComboBox).Items.Cast(Of Object)().ToArray())
                                     A("Answer8").Text = "昨日"
                                     Raise(A("Answer8"), "OnValidated")
                                     A("Answer9").Checked = True
                                     A("9").Text = "12月1日"
                                     Raise(A("9"), "OnValidated")
                                     ClickLink(f.gpbQuestions, "お腹の調子はどうですか")
                                     A("Answer10").Checked = True
                                     A("10").Text = "ひどい"
                                     Raise(A("10"), "OnValidated")
                                     A("Answer11").Checked = True
                                     A("11").Text = "3〜5回"
                                     Raise(A("11"), "OnValidated")
                                     Assert.Equal({"2=", "8=昨日", "9=12月1日", "10=ひどい", "11=3〜5回"}, Results())
                                     ' Only the first three entries are checked: the stomach
                                     ' question, then its two answers, each joined to its detail
                                     ' by two spaces, a dash and two spaces.
                                     Assert.Equal({"お腹の調子はどうですか", "吐き気がある（程度を選択）  -  ひどい", "下痢をしている（1日の回数を選択）  -  3〜5回"}, Texts(f.pnlAnswered).Take(3))
                                 End Sub)
    End Sub

    <Fact>
    Public Sub AComplaintLinkOpensTheDialogWhoseAnswersAreKept()
        Interview(1, 1, "Brown", Sub(f)
                                     f.btnYoushin.PerformClick()
                                     Find(Of Button)(f.pnlCat2, "主訴").PerformClick()
                                     ' Registered before the link click below, because the
                                     ' complaint dialog is modal and the click doesn't return
                                     ' until it closes.
                                     WhenShown(Of frmShyuso)(Sub(s)
                                                                 Dim A As Func(Of String, Object) = Function(strName) s.grpConsultation.Controls(strName)
                                                                 Assert.Equal("What symptom troubles you most? / 一番つらい症状は何ですか", s.grpConsultation.Text)
                                                                 Assert.Equal("I have a rash (choose where) / 発疹がある（場所を選択）", A("Answer26").Text)
                                                                 ' Each answer has a row of its own.
                                                                 Dim intTops = s.grpConsultation.Controls.Cast(Of Control)().Where(Function(c) c.Name.StartsWith("Answer")).Select(Function(c) c.Top)
                                                                 ' No two answer controls share a Top, so the count
                                                                 ' of distinct tops equals the count of tops.
                                                                 Assert.Equal(intTops.Count(), intTops.Distinct().Count())
                                                                 A("Answer20").Checked = True
                                                                 A("Answer21").Checked = True
                                                                 A("Answer22").Text = "だるい"
                                                                 Raise(A("Answer22"), "OnValidated")
                                                                 Assert.Equal({"20=", "21=", "22=だるい"}, Results())
                                                                 ' Answer23 takes over from Answer20: the results go
                                                                 ' from 20, 21, 22 to 21, 22, 23.
                                                                 A("Answer23").Checked = True
                                                                 A("23").Text = "右足"
                                                                 Raise(A("23"), "OnValidated")
                                                                 Assert.Equal({"21=", "22=だるい", "23=右足"}, Results())
                                                                 A("Answer24").Checked = True
                                                                 A("24").Text = "えび"
                                                                 Raise(A("24"), "OnValidated")
                                                                 A("Answer26").Checked = True
                                                                 ' Answer26 takes over from Answer23 in the same way,
                                                                 ' disabling 23's box, and 23's row is absent from
                                                                 ' the final list.
                                                                 Assert.False(A("23").Enabled)
                                                                 A("26").Text = "顔"
                                                                 Raise(A("26"), "OnValidated")
                                                                 A("Answer27").Checked = True
                                                                 A("27").Text = "1年以内"
                                                                 Raise(A("27"), "OnValidated")
                                                                 A("Answer28").Text = "強い"
                                                                 Raise(A("Answer28"), "OnValidated")
                                                                 ' Unchecking 21 just before OK removes its row, so
                                                                 ' the final list lacks 21.
                                                                 A("Answer21").Checked = False
                                                                 s.btnOk.PerformClick()
                                                             End Sub)
                                     ClickLink(f.gpbQuestions, "一番つらい症状は何ですか")
                                     ' Once the dialog closes with answers, its question heads
                                     ' pnlAnswered.
                                     Assert.Equal("一番つらい症状は何ですか", Texts(f.pnlAnswered)(0))
                                 End Sub)
        ' Checked after Interview has saved: 22, 24, 26, 27 and 28 remain, and 20, 21 and 23 are
        ' gone.
        Assert.Equal({"22=だるい", "24=えび", "26=顔", "27=1年以内", "28=強い"}, Results())
    End Sub

    <Fact>
    Public Sub QuestionLinksOpenOtherListsAndHeadingsDoNothing()
        Interview(1, 1, "Lee", Sub(f)
                                   f.btnMonshin.PerformClick()
                                   ' btnMonshin fills pnlCat2 with a different set of categories
                                   ' than btnYoushin.
                                   Assert.Equal({"既往歴", "アレルギー"}, Texts(f.pnlCat2))
                                   Find(Of Button)(f.pnlCat2, "既往歴").PerformClick()
                                   ' This link replaces the question list with another list
                                   ' instead of opening answers.
                                   ClickLink(f.gpbQuestions, "女性の方へ")
                                   Assert.Equal({"妊娠していますか、またはその可能性がありますか"}, Texts(f.gpbQuestions))
                                   ' Clicking the category again restores its own list before the
                                   ' next link is tried.
                                   Find(Of Button)(f.pnlCat2, "既往歴").PerformClick()
                                   ClickLink(f.gpbQuestions, "検査の説明を見る")
                                   Assert.Equal({"これから血液検査をします"}, Texts(f.gpbQuestions))
                                   f.btnYoushin.PerformClick()
                                   Find(Of Button)(f.pnlCat2, "症状").PerformClick()
                                   ClickLink(f.gpbQuestions, "【現在の症状】")
                                   ' Clicking a bracketed heading leaves gpbAnswer with no
                                   ' controls.
                                   Assert.Empty(f.gpbAnswer.Controls)
                               End Sub)
    End Sub

    <Fact>
    Public Sub AnUnansweredRequiredQuestionLocksTheButtonsUntilItIsAnswered()
        Interview(1, 1, "Kim", Sub(f)
                                   ' True in each slot means that control is disabled; the last
                                   ' slot is the first category button.
                                   Dim Locked As Func(Of Boolean()) = Function() New Control() {f.btnClose, f.btnHyouji, f.btnYoushin, f.btnMonshin, f.btnSetsumei, f.pnlCat2.Controls(0)}.Select(Function(c) Not c.Enabled).ToArray()
                                   f.btnMonshin.PerformClick()
                                   Find(Of Button)(f.pnlCat2, "アレルギー").PerformClick()
                                   ' Opening a category that holds an unanswered required question
                                   ' disables every control in the list.
                                   Assert.All(Locked(), Sub(b) Assert.True(b))
                                   ClickLink(f.gpbQuestions, "薬のアレルギーはありますか（必ずお答えください）")
                                   CType(f.gpbAnswer.Controls("Answer35"), RadioButton).Checked = True
                                   ' Answering the required question enables them again, which
                                   ' also lets Interview's closing click on btnClose go through.
                                   Assert.All(Locked(), Sub(b) Assert.False(b))
                               End Sub)
    End Sub
End Class
