Imports System.Windows.Forms

Public Class frmPreview

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Callers fill this table before showing the form, because it is bound and counted only when
    ''' the form is activated.
    ''' </summary>
    Public dtPreview As New DataTable

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPreview_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' Rebinding on every activation picks up rows added while the form was hidden.
        grdPreview.DataSource = dtPreview
        lblRecords.Text = dtPreview.Rows.Count & " records displayed."
    End Sub


    Private Sub frmPreview_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub
End Class
