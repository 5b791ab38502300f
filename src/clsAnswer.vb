''' <summary>
''' Records and queries a patient's answers in the shared in-memory DataSet held by clsData.
''' TransportObject carries one patient/answer pair and its text into BusinessLogic. BusinessLogic's
''' add, Update and delete treat that pair as the key of the Result table and change rows only in
''' memory, leaving the file write to clsData.Update. The query methods walk the Result, Answer,
''' Question, Cat2 and AnswerOption tables through filter strings, several of them built by GetIN,
''' and through the AnswerResult and QuestionAnswer relations. clsData.Open must have run first,
''' since every method reads clsData.DataBase.
''' </summary>
Public Class clsAnswer

    ''' <summary>
    ''' Holder passed into add, Update and delete; PatientID and AnswerID together locate the Result
    ''' row, and Desc is its text.
    ''' </summary>
    Public Class TransportObject
        Private varPatientID As Integer
        Private varAnswerID As Integer
        Private varDesc As String

        Public Property PatientID() As Integer
            Get
                PatientID = varPatientID
            End Get
            Set(ByVal Value As Integer)
                varPatientID = Value
            End Set
        End Property

        Public Property AnswerID() As Integer
            Get
                AnswerID = varAnswerID
            End Get
            Set(ByVal Value As Integer)
                varAnswerID = Value
            End Set
        End Property

        Public Property Desc() As String
            Get
                Desc = varDesc
            End Get
            Set(ByVal Value As String)
                varDesc = Value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Keeps no state of its own; each call reads clsData.DataBase afresh, so one instance can
    ''' serve any number of patients.
    ''' </summary>
    Public Class BusinessLogic

        ''' <summary>
        ''' Returns the AnswerOption rows of one answer in table order, or an empty array when it
        ''' has none.
        ''' </summary>
        Public Function GetComboItems(ByVal AnswerID As Integer) As DataRow()
            Return clsData.DataBase.Tables("AnswerOption").Select("AnswerID=" & AnswerID)
        End Function
        ''' <summary>
        ''' Inserts a Result row only when none exists yet for this patient and answer, so the pair
        ''' stays unique. Returns True on insert and the default False when a row is already there.
        ''' </summary>
        Public Function add(ByVal Result As TransportObject) As Boolean
            Dim objRows() As DataRow
            Dim objRow As DataRow
            objRows = clsData.DataBase.Tables("Result").Select("PatientID=" & Result.PatientID & " AND AnswerID=" & Result.AnswerID)
            If objRows.Length = 0 Then
                add = True
                objRow = clsData.DataBase.Tables("Result").NewRow()
                objRow("PatientID") = Result.PatientID
                objRow("AnswerID") = Result.AnswerID
                objRow("Desc") = Result.Desc
                objRow("InsertDate") = Now
                clsData.DataBase.Tables("Result").Rows.Add(objRow)
            End If
        End Function

        ''' <summary>
        ''' Changes the text of the single existing row for the pair and restamps InsertDate, which
        ''' moves this answer later in InsertDate orderings such as GetParentalQuestions and
        ''' getResults. Zero or several matches leave the table untouched and return False.
        ''' </summary>
        Public Function Update(ByVal Result As TransportObject) As Boolean
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("Result").Select("PatientID=" & Result.PatientID & " AND AnswerID=" & Result.AnswerID)
            If objRows.Length = 1 Then
                Update = True
                objRows(0)("Desc") = Result.Desc
                objRows(0)("InsertDate") = Now
            End If
        End Function

        ''' <summary>
        ''' Marks the single matching Result row as deleted; Select skips deleted rows, so the pair
        ''' can be added again afterwards. Returns False when there is not exactly one match.
        ''' </summary>
        Public Function delete(ByVal Result As TransportObject) As Boolean
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("Result").Select("PatientID=" & Result.PatientID & " AND AnswerID=" & Result.AnswerID)
            If objRows.Length = 1 Then
                objRows(0).Delete()
                delete = True
            End If
        End Function

            ''' <summary>
            ''' Collects every Question row whose Cat2ID belongs to a Cat2 row of the given Cat1.
            ''' When that Cat1 has no Cat2 rows the filter is (1=2) and the result is empty.
            ''' </summary>
            Public Function getQuestions(ByVal Cat1ID As Integer, ByVal PatientID As Integer) As DataRow()
                Dim objCat2 As DataRow()
                Dim objRows() As DataRow
                objCat2 = clsData.DataBase.Tables("Cat2").Select("Cat1ID=" & Cat1ID)
                objRows = clsData.DataBase.Tables("Question").Select(GetIN(objCat2, "ID", "Cat2ID"))
                Return objRows
            End Function
        ''' <summary>
        ''' Lists the distinct questions a patient has answered within one Cat1, with the question
        ''' whose first answer is newest at the top.
        ''' </summary>
        Public Function GetParentalQuestions(ByVal Cat1ID As Integer, ByVal PatientID As Integer) As DataRow()
            Dim objParents As DataRow()
            Dim objParent As DataRow
            Dim objTemp As DataRow
            Dim i As Integer = 0

            ' Ordering by InsertDate makes the earliest answer to each question decide that
            ' question's Sort number below.
            objParents = clsData.DataBase.Tables("Result").Select("PatientID=" & PatientID, "InsertDate")
            ' Clone copies the Question columns without rows, so the list is built in a detached
            ' table and the database's Question table is not touched.
            Dim objDT As DataTable = clsData.DataBase.Tables("Question").Clone()
            objDT.Columns.Add("Sort")
            objDT.Columns("Sort").DataType = System.Type.GetType("System.Int32")
            For Each objParent In objParents
                objTemp = objDT.NewRow()
                ' Climbs from the Result row to its Answer row and then to that answer's Question
                ' row, copying the question's values; Sort stays empty until set below.
                objTemp.ItemArray = objParent.GetParentRow("AnswerResult").GetParentRow("QuestionAnswer").ItemArray
                ' A question answered more than once is added only once. Example: results for
                ' questions 7, 9, 7 in date order give question 7 Sort 1 and question 9 Sort 2.
                If objDT.Select("ID=" & objTemp("ID")).Length = 0 Then
                    i += 1
                    objTemp("Sort") = i
                    objDT.Rows.Add(objTemp)
                End If
            Next
            objParents = clsData.DataBase.Tables("Cat2").Select("Cat1ID=" & Cat1ID)
            ' Keeps only questions in this Cat1's Cat2 groups and orders by Sort descending, so in
            ' the example question 9 comes before question 7. The returned rows belong to objDT.
            objParents = objDT.Select(GetIN(objParents, "ID", "Cat2ID"), "Sort Desc")
            Return objParents
        End Function
        ''' <summary>
        ''' Follows each of the patient's Result rows up the AnswerResult relation and compares that
        ''' Answer row's QuestionID. Stops at the first match and returns False when no answer
        ''' belongs to the question.
        ''' </summary>
        Public Function IsAnswered(ByVal QuestionID As Integer, ByVal PatientID As Integer) As Boolean
            Dim objParents As DataRow()
            Dim objTemp As DataRow
            objParents = clsData.DataBase.Tables("Result").Select("PatientID=" & PatientID)
            For Each objTemp In objParents
                If objTemp.GetParentRow("AnswerResult")("QuestionID") = QuestionID Then
                    IsAnswered = True
                    Exit For
                End If
            Next
        End Function
        ''' <summary>
        ''' Returns the patient's Result rows for any answer of the question, oldest first. A
        ''' question without answers yields (1=2) AND PatientID=..., which matches nothing.
        ''' </summary>
        Public Function getResults(ByVal QuestionID As Integer, ByVal PatientID As Integer) As DataRow()
            Dim objAnswers As DataRow()
            Dim objResults As DataRow()

            objAnswers = clsData.DataBase.Tables("Answer").Select("QuestionID=" & QuestionID)
            objResults = clsData.DataBase.Tables("Result").Select(GetIN(objAnswers, "ID", "AnswerID") & " AND PatientID=" & PatientID, "InsertDate")
            Return objResults
        End Function
        ''' <summary>
        ''' Returns the array as found, so the caller sees zero, one or several matches.
        ''' </summary>
        Public Function getResult(ByVal AnswerID As Integer, ByVal PatientID As Integer) As DataRow()
            Dim objRows As DataRow()
            objRows = clsData.DataBase.Tables("Result").Select("AnswerID=" & AnswerID & " AND PatientID=" & PatientID)
            Return objRows
        End Function
        ''' <summary>
        ''' Returns the Answer's Desc when exactly one row has the ID; otherwise the function
        ''' returns its default, Nothing.
        ''' </summary>
        Public Function GetAnswerText(ByVal AnswerID As Integer) As String
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("Answer").Select("ID=" & AnswerID)
            If objRows.Length = 1 Then
                Return objRows(0)("Desc")
            End If
        End Function

        ''' <summary>
        ''' Builds a parenthesised OR list for a Select filter from one column of the given rows.
        ''' Example: rows with ID 3 and 5, DataField ID and FieldName Cat2ID give (Cat2ID='3' OR
        ''' Cat2ID='5' OR 1=2). The always-false 1=2 closes the last OR and turns an empty array
        ''' into a filter that matches nothing. The parentheses keep the list whole when a caller
        ''' appends AND.
        ''' </summary>
        Private Function GetIN(ByVal objRows() As DataRow, ByVal DataField As String, ByVal FieldName As String) As String
            Dim strresult As String = "("
            Dim i As Integer

            For i = 0 To objRows.Length - 1
                strresult = strresult & FieldName & "='" & objRows(i).Item(DataField) & "' OR "
            Next
            strresult = strresult & "1=2)"
            Return strresult
        End Function

        ''' <summary>
        ''' Returns a copy of the Result table in which every other patient's rows are deleted; the
        ''' database's own table stays unchanged.
        ''' </summary>
        Public Function dupeResults(ByVal PatientID As Integer) As DataTable
            Dim objResult As DataRow
            Dim objResults() As DataRow

            Dim dt As DataTable

            dt = clsData.DataBase.Tables("Result").Copy()
            objResults = dt.Select("PatientID<>" & PatientID, "InsertDate")
            For Each objResult In objResults
                ' Later Select calls on dt skip deleted rows, so only this patient's rows remain
                ' current.
                objResult.Delete()
            Next
            Return dt

        End Function
        End Class
End Class
