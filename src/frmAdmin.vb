Public Class frmAdmin

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    Private Sub frmAdmin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The table list takes the first focus: Mono's DataGrid fails when it loses the focus with
        ' no table bound.
        cmbTables.Select()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing picked, SelectedItem is Nothing, which Visual Basic treats as equal to an
        ' empty string.
        If cmbTables.SelectedItem = "" Then
            MsgBox("一件を選択して下さい", MsgBoxStyle.Critical, "エラー！")
            Exit Sub
        End If
        ' Combo item text is the DataSet table name, so both must match exactly.
        dtgGrid.DataSource = clsData.DataBase.Tables(cmbTables.SelectedItem)
    End Sub

    Private Sub dtgGrid_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles dtgGrid.Navigate

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Call clsData.Update()
    End Sub
End Class
