' Stand-in for Crystal Reports' report base class (a Windows report renderer that no registry
' here serves): it keeps the data set that SetDataSource hands it, for CrystalReportViewer.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportClass
        Friend DataSource As Object

        Public Sub SetDataSource(ByVal DataSet As Object)
            DataSource = DataSet
        End Sub
    End Class
End Namespace
