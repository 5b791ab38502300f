''' <summary>
''' A report type that adds nothing to ReportClass itself.
''' </summary>
Public Class rptPatient
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
