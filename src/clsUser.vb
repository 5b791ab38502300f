''' <summary>
''' Manages login accounts in the shared Users table. TranportObject carries one account's fields
''' into BusinessLogic, which adds, checks, updates and deletes accounts. After each successful add,
''' Update or Delete it writes the data file through clsData.Update. Authenticate and userExists
''' escape quotes in names for the filter, and fillCombo binds a ComboBox straight to the live
''' table.
''' </summary>
Public Class clsUser

    Public Class TranportObject
        Private varID As Integer
        Private varUserName As String
        Private varPassword As String
        Private varType As String
        Private varInsertDate As Date

        Public Property ID() As Integer
            Get
                ID = varID
            End Get
            Set(ByVal Value As Integer)
                varID = Value
            End Set
        End Property

        Public Property UserName() As String
            Get
                UserName = varUserName
            End Get
            Set(ByVal Value As String)
                varUserName = Value
            End Set
        End Property

        Public Property Password() As String
            Get
                Password = varPassword
            End Get
            Set(ByVal Value As String)
                varPassword = Value
            End Set
        End Property

        Public Property Type() As String
            Get
                Type = varType
            End Get
            Set(ByVal Value As String)
                varType = Value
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
    End Class

    Public Class BusinessLogic

        ''' <summary>
        ''' Any exception from Rows.Add, such as a constraint violation, returns False before
        ''' anything is saved; on success the whole DataSet is written to disk.
        ''' </summary>
        Public Function add(ByVal User As TranportObject) As Boolean
            Dim objRow As DataRow


            'Add User
            objRow = clsData.DataBase.Tables("Users").NewRow()
            objRow("UserName") = User.UserName
            objRow("Password") = User.Password
            objRow("Type") = User.Type
            objRow("InsertDate") = Now()
            Try
                clsData.DataBase.Tables("Users").Rows.Add(objRow)
            Catch ex As Exception
                add = False
                Exit Function
            End Try
            clsData.Update()
            add = True
        End Function

        Public Function Authenticate(ByVal User As TranportObject) As Boolean
            Dim objRows() As DataRow
            ' Single quotes are doubled so that names and passwords containing them stay inside
            ' the filter literals. Exactly one matching row is required; on success the transport
            ' object is overwritten with the stored values, including ID and InsertDate.
            objRows = clsData.DataBase.Tables("Users").Select("UserName='" & Replace(User.UserName, "'", "''") & "' and Password='" & Replace(User.Password, "'", "''") & "'")
            If objRows.Length = 1 Then
                Authenticate = True
                User.ID = objRows(0)("ID")
                User.UserName = objRows(0)("UserName")
                User.Password = objRows(0)("Password")
                User.Type = objRows(0)("Type")
                User.InsertDate = objRows(0)("InsertDate")
            End If
        End Function

        ''' <summary>
        ''' Returns True only for exactly one match; zero rows or several rows with the name give
        ''' False.
        ''' </summary>
        Public Function userExists(ByVal UserName As String) As Boolean
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("Users").Select("UserName='" & Replace(UserName, "'", "''") & "'")
            If objRows.Length = 1 Then
                userExists = True
            End If
        End Function

        ''' <summary>
        ''' Only Password and Type are written; UserName and InsertDate keep their stored values.
        ''' Nothing is saved when no single row has the ID.
        ''' </summary>
        Public Function Update(ByVal User As TranportObject) As Boolean
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("Users").Select("ID=" & User.ID)
            If objRows.Length = 1 Then
                Update = True
                objRows(0)("Password") = User.Password
                objRows(0)("Type") = User.Type

                clsData.Update()

            End If
        End Function

        ''' <summary>
        ''' Marks the row deleted and saves at once, so the written file no longer holds the
        ''' account.
        ''' </summary>
        Public Function Delete(ByVal User As TranportObject) As Boolean
            Dim objRows() As DataRow
            objRows = clsData.DataBase.Tables("Users").Select("ID=" & User.ID)
            If objRows.Length = 1 Then


                objRows(0).Delete()
                clsData.Update()
                Delete = True
            End If
        End Function

        ''' <summary>
        ''' Binding to the live table makes accounts added or deleted later appear without
        ''' rebinding; each item shows UserName, and SelectedValue gives the ID.
        ''' </summary>
        Public Function fillCombo(ByVal objCombo As ComboBox) As Boolean

            objCombo.DataSource = clsData.DataBase.Tables("Users")
            objCombo.DisplayMember = "UserName"
            objCombo.ValueMember = "ID"

        End Function
    End Class
End Class
