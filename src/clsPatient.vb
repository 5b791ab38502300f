''' <summary>
''' Creates, edits, removes and finds rows in the shared Patient table. TransportObject carries a
''' patient's fields into BusinessLogic. add writes the row's ID back into the transport object, so
''' later Update and remove calls can find the same row by ID. Changes stay in memory until
''' clsData.Update is called.
''' </summary>
Public Class clsPatient

    Public Class TransportObject
        Private varID As Integer
        Private varInsertDate As Date
        Private varLanguageID As Integer
        Private varType As Integer
        Private varFileName As String = ""

        Public Property ID() As Integer
            Get
                ID = varID
            End Get
            Set(ByVal Value As Integer)
                varID = Value
            End Set
        End Property
        Public Property InsertDate() As Date
            Get

                InsertDate = varInsertDate
            End Get
            Set(ByVal Value As Date)
                varInsertDate = Value
            End Set
        End Property
        ''' <summary>
        ''' Exposed as String but kept in an Integer field, so the assigned text must convert to a
        ''' whole number, and reads return that number as text.
        ''' </summary>
        Public Property Type() As String
            Get
                Type = varType
            End Get
            Set(ByVal Value As String)
                varType = Value
            End Set
        End Property

        Public Property LanguageID() As Integer
            Get
                LanguageID = varLanguageID
            End Get
            Set(ByVal Value As Integer)
                varLanguageID = Value
            End Set
        End Property

        Public Property FileName() As String
            Get
                FileName = varFileName
            End Get
            Set(ByVal Value As String)
                varFileName = Value
            End Set
        End Property
    End Class

    Public Class BusinessLogic
        ''' <summary>
        ''' InsertDate comes from the current time, not from the transport object.
        ''' </summary>
        Public Function add(ByVal Patient As TransportObject) As Boolean
            Dim objRow As DataRow
            'Add Patient
            objRow = clsData.DataBase.Tables("Patient").NewRow()
            objRow("InsertDate") = Now
            objRow("Type") = Patient.Type
            objRow("LanguageID") = Patient.LanguageID
            objRow("FileName") = Patient.FileName
            clsData.DataBase.Tables("Patient").Rows.Add(objRow)
            ' Read after Rows.Add so the transport object gets the ID the row holds once it is in
            ' the table.
            Patient.ID = objRow("ID")
        End Function

        ''' <summary>
        ''' Marks the patient row deleted when exactly one row has the ID; otherwise nothing
        ''' changes. The patient's Result rows are not touched here.
        ''' </summary>
        Public Function remove(ByVal Patient As TransportObject)
            Dim objRows As DataRow()
            objRows = clsData.DataBase.Tables("Patient").Select("ID=" & Patient.ID)
            If objRows.Length = 1 Then
                objRows(0).Delete()
            End If
        End Function
        ''' <summary>
        ''' Copies every editable field onto the single row with this ID, including InsertDate taken
        ''' from the transport object.
        ''' </summary>
        Public Function Update(ByVal Patient As TransportObject)
            Dim objRows As DataRow()
            objRows = clsData.DataBase.Tables("Patient").Select("ID=" & Patient.ID)
            If objRows.Length = 1 Then
                objRows(0)("Type") = Patient.Type
                objRows(0)("LanguageID") = Patient.LanguageID
                objRows(0)("FileName") = Patient.FileName
                objRows(0)("InsertDate") = Patient.InsertDate
            End If
        End Function

        ''' <summary>
        ''' strFilter goes to Select unchanged, so it must be a complete filter expression with any
        ''' quoting done by the caller; matches come back oldest first.
        ''' </summary>
        Public Function selectPatient(ByVal strFilter As String) As DataRow()
            selectPatient = clsData.DataBase.Tables("Patient").Select(strFilter, "InsertDate")
        End Function
    End Class
End Class
