Imports System.Configuration.ConfigurationSettings

Public Class FrmAbout

    ''' <summary>
    ''' On load, the config's "title" setting fills the label and the caption, so title FoodSearch
    ''' gives "About FoodSearch".
    ''' </summary>
    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = AppSettings("title")
        Me.Text = "About " & lblTitle.Text
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

End Class
