' Stand-in for Crystal Reports' Windows Forms viewer: a DataGrid that shows the tables of the
' data set of the report handed to ReportSource.
Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.DataGrid

        Private objReport As CrystalDecisions.CrystalReports.Engine.ReportClass

        Public Property ReportSource() As Object
            Get
                Return objReport
            End Get
            Set(ByVal Value As Object)
                objReport = Value
                DataSource = objReport.DataSource
            End Set
        End Property
    End Class
End Namespace
