Public Class clsConst
    'NOTE: ENABLE AT GUI LAYER TO AVOID FURTHER CONST DECLARATION
    Public Const CST_DATA_LOCATION As String = "\DATA"
    Public Const CST_DATA As String = "\Data.xml"
    Public Const CST_SCHEMA As String = "\Schema.xml"
End Class
