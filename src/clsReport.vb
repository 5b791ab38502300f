''' <summary>
''' Builds a separate DataSet for one patient and binds it to a new rptPatient report. Result rows
''' of other patients and translation rows of other languages are deleted from copies, while Answer,
''' Cat2 and Cat1 are copied whole. The Question table starts empty and is filled with the patient's
''' answered questions from clsAnswer.BusinessLogic.GetParentalQuestions. Every table is a copy or
''' clone, so the shared database is left unchanged.
''' </summary>
Public Class clsReport

    Public Function GetPatientReport(ByVal objPatient As clsPatient.TransportObject, ByVal LanguageID As Integer)
        Dim objBL As clsAnswer.BusinessLogic
        Dim objNewDS As New DataSet
        Dim objRows As DataRow()
        Dim objRow As DataRow
        Dim rptReport As rptPatient
        Dim i As Integer = 0
        Dim intSort As Integer
        Dim objCat1 As DataRow
        'Transfer the DS 
        'Add PatientResults
        objNewDS.Tables.Add(clsData.DataBase.Tables("Result").Copy())
        ' The deletions act only on the copy; the sort order does not change which rows are
        ' removed.
        objRows = objNewDS.Tables("Result").Select("PatientID <> " & objPatient.ID, "InsertDate")
        For i = 0 To objRows.Length - 1
            objRows(i).Delete()
        Next
        objNewDS.Tables.Add(clsData.DataBase.Tables("Answer").Copy)
        ' Clone takes only the Question columns, so the only questions that reach the report are
        ' the ones added in the loop below.
        objNewDS.Tables.Add(clsData.DataBase.Tables("Question").Clone)
        objNewDS.Tables.Add(clsData.DataBase.Tables("Cat2").Copy)
        objNewDS.Tables.Add(clsData.DataBase.Tables("Cat1").Copy)
        'Add AnswerLangugeDT
        objNewDS.Tables.Add(clsData.DataBase.Tables("AnswerLanguage").Copy)
        objRows = objNewDS.Tables("AnswerLanguage").Select("LanguageID <>" & LanguageID)
        For i = 0 To objRows.Length - 1
            objRows(i).Delete()
        Next
        'Add QuestionLanguage
        objNewDS.Tables.Add(clsData.DataBase.Tables("QuestionLanguage").Copy)
        objRows = objNewDS.Tables("QuestionLanguage").Select("LanguageID <>" & LanguageID)
        For i = 0 To objRows.Length - 1
            objRows(i).Delete()
        Next
        'Add the answered questions
        objBL = New clsAnswer.BusinessLogic
        ' The Sort column must exist before the loop: the rows from GetParentalQuestions carry the
        ' same extra Sort column, and their ItemArray values are added by position.
        objNewDS.Tables("Question").Columns.Add("Sort")
        objNewDS.Tables("Question").Columns("Sort").DataType = System.Type.GetType("System.Int32")
        ' Each Cat1 whose MedID equals the patient's Type contributes its answered questions.
        ' intSort starts at zero and keeps counting across categories, so the running number
        ' follows the Cat1 order here and the question order inside each category.
        For Each objCat1 In clsData.DataBase.Tables("Cat1").Select("MedID = " & objPatient.Type)
            objRows = objBL.GetParentalQuestions(objCat1("ID"), objPatient.ID)
            For Each objRow In objRows
                intSort += 1
                ' Rows.Add returns the new row in the report's table, which then replaces the
                ' detached row from GetParentalQuestions.
                objRow = objNewDS.Tables("Question").Rows.Add(objRow.ItemArray)
                objRow("Type") = intSort 'This is Sorting
            Next
        Next

        rptReport = New rptPatient
        rptReport.SetDataSource(objNewDS)
        Return rptReport
    End Function

End Class
