Option Strict On
Option Explicit On 

Partial Public Class frmLanguageSelector

    Public Sub New(ByVal Language As Integer)
        MyBase.New()

        '    This call is required by the Windows Form Designer.
        InitializeComponent()

        '    Add any initialization after the InitializeComponent() call
        Me.intLanguage = Language

    End Sub

    ''' <summary>
    ''' Held until Load, because the combo is filled there, not in the constructor.
    ''' </summary>
    Private intLanguage As Integer
    Private Sub frmLanguageSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '    Populate Combo with languages
        PopulateCombo()
    End Sub
    Private Sub PopulateCombo()
        With Me.cmb
            .DataSource = clsData.DataBase.Tables("Language")
            .ValueMember = "ID"
            .DisplayMember = "Desc"
            .SelectedValue = Me.intLanguage
        End With
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Owner must be a frmMonshin or the cast throws; an empty selection converts to 0.
        CType(Me.Owner, frmMonshin).intLanguage = CType(Me.cmb.SelectedValue, Integer)
        Me.Close()
    End Sub

End Class
