''' <summary>
''' Supplies the rows and text that a question form is built from, reading clsData.DataBase
''' directly. GetCat2, GetQuestion and GetAnswer step down the Cat1, Cat2, Question and Answer
''' hierarchy, each ordered by ID. GetCat2 returns only Cat2 rows whose Status is A. The translation
''' lookups return the other-language text followed by " / " so it can precede the main text, or an
''' empty string when there is not exactly one match.
''' </summary>
Public Class clsFormMaker

     Public Function GetCat2(ByVal Cat1ID As Integer) As DataRow()
        Return clsData.DataBase.Tables("Cat2").Select("Cat1ID=" & Cat1ID & " AND Status='A'", "ID")
    End Function
     
     Public Function GetQuestion(ByVal Cat2ID As Integer) As DataRow()
        Return clsData.DataBase.Tables("Question").Select("Cat2ID=" & Cat2ID, "ID")
    End Function

    Public Function GetAnswer(ByVal QuestionID As Integer) As DataRow()
        Return clsData.DataBase.Tables("Answer").Select("QuestionID=" & QuestionID, "ID")
    End Function

    Public Function GetAnswerTranslation(ByVal AnswerID As Integer, ByVal LanguageID As Integer) As String
        Dim objRows() As DataRow
        objRows = clsData.DataBase.Tables("AnswerLanguage").Select("ID=" & AnswerID & " AND LanguageID=" & LanguageID)
        If objRows.Length = 1 Then
            Return objRows(0)("Desc") & " / "
        Else
            Return ""
        End If
    End Function
    Public Function GetQuestionTranslation(ByVal QuestionID As Integer, ByVal LanguageID As Integer) As String
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("QuestionLanguage").Select("ID=" & QuestionID & " AND LanguageID=" & LanguageID)
            If objRows.Length = 1 Then
                Return objRows(0)("Desc") & " / "
            Else
                Return ""
            End If
        End Function
    ''' <summary>
    ''' Returns the Language row's Desc, or Nothing when the ID does not match exactly one row;
    ''' getTypeLiteral does the same for the Type table.
    ''' </summary>
    Public Function getLanguageLiteral(ByVal LanguageID As Integer) As Object
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("Language").Select("ID=" & LanguageID)
            If objRows.Length = 1 Then
                Return objRows(0)("Desc")
            End If
        End Function
        Public Function getTypeLiteral(ByVal TypeID As Integer) As Object
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("Type").Select("ID=" & TypeID)
            If objRows.Length = 1 Then
                Return objRows(0)("Desc")
            End If
        End Function
End Class
