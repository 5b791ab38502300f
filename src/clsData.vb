Imports System.Windows.Forms.Application
''' <summary>
''' Holds the single DataSet that every BusinessLogic class reads and writes through the shared
''' DataBase field.
''' </summary>
Public Class clsData

    ''' <summary>
    ''' Nothing until Open has loaded it and again after Close.
    ''' </summary>
    Public Shared DataBase As DataSet

    Public Shared Function Open() As Boolean

        Dim objDT As DataSet
        'Open the DataBase
        Dim strPath As String = StartupPath & clsConst.CST_DATA_LOCATION
        ' Loads only once; later calls keep the in-memory data, including changes not yet written.
        If DataBase Is Nothing Then
            objDT = New DataSet
            ' The schema is read before the data, so the columns and relations such as
            ' AnswerResult exist when the rows load.
            objDT.ReadXmlSchema(strPath & clsConst.CST_SCHEMA)
            objDT.ReadXml(strPath & clsConst.CST_DATA)
            DataBase = objDT
        End If
        'Otherwise its been read from the file
    End Function

    Public Shared Function Close() As Boolean
        ' Drops the data without saving; anything not written by Update is lost, and the next Open
        ' rereads the file.
        DataBase = Nothing
    End Function


    Public Shared Function Update() As Boolean
        Dim strPath As String = StartupPath & clsConst.CST_DATA_LOCATION
        ' Rewrites the data file from the whole DataSet; the schema file is left as it is for Open
        ' to read.
        DataBase.WriteXml(strPath & clsConst.CST_DATA)
    End Function
End Class
