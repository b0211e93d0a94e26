''' <summary>
''' Edits the settings that have no control on frmMain. Save stores them and puts them into the
''' SA variables that frmMain's Load fills from them, so they apply without a restart.
''' </summary>
Public Class frmOptions

    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = My.Settings("StellariumURL")
        TextBox2.Text = My.Settings("StellariumPort")
        TextBox3.Text = My.Settings("PlateSolvingPath")
        TextBox4.Text = My.Settings("SaSpeedConsole")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        My.Settings("StellariumURL") = TextBox1.Text
        My.Settings("StellariumPort") = TextBox2.Text
        My.Settings("PlateSolvingPath") = TextBox3.Text
        My.Settings("SaSpeedConsole") = TextBox4.Text
        My.Settings.Save()

        StellariumURL = TextBox1.Text
        StellariumPort = TextBox2.Text
        PlateSolvingPath = TextBox3.Text
        ' The same reading as frmMain's Load.
        saSpeedConsole = Val(TextBox4.Text.Replace(",", "."))
        saSpeedMult = saSpeedConsole / 0.25
        Me.Close()
    End Sub
End Class
