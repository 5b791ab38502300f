''' <summary>
''' Shows the report handed to the constructor in crvReport.
''' </summary>
Public Class frmViewer

    Public Sub New(ByVal Report As CrystalDecisions.CrystalReports.Engine.ReportClass)
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。
        crvReport.ReportSource = Report
    End Sub
End Class
