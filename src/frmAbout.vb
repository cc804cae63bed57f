''' <summary>
''' When the form loads, it sets its caption to "About " plus the application title, and fills its
''' two labels with that title and the full version number.
''' </summary>
Public Class frmAbout
    '==============================================================
    'Sub visar programmets namn och version
    '==============================================================
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        lblProductName.Text = My.Application.Info.Title
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub
End Class
