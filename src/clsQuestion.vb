''' <summary>
''' Declares TransportObject and BusinessLogic shells that hold only two private fields, with no
''' properties or methods.
''' </summary>
Public Class clsQuestion

    Public Class TransportObject
        Private varID As Integer
        Private varDescription As String

    End Class
    Public Class BusinessLogic

    End Class

End Class
