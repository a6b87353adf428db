''' <summary>
''' Shows the two names the caller sets in its public fields before showing it, copying them into
''' the title and labels; OK closes it.
''' </summary>
Public Class frmAbout
    Public strCompanyName As String
    Public strSoftwareName As String

    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & strSoftwareName
        lblSoftwareName.Text = strSoftwareName
        lblCompanyName.Text = strCompanyName
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
