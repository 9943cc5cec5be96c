''' <summary>
''' Shows the application's title and version in lblCredit when the credit window loads.
''' </summary>
Public Class frmCredit

    Private Sub frmCredit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblCredit.Text = My.Application.Info.Title & " " & My.Application.Info.Version.ToString
    End Sub

End Class
