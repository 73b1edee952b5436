Imports System.Drawing.Drawing2D

Public NotInheritable Class Splash
    Private Sub Splash_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The / yields a Double, rounded when assigned to Left.
        ApplicationTitle.Left = (Me.Width - ApplicationTitle.Width) / 2
        Version.Text = My.Resources.str_Version
        Version.Left = (Me.Width - Version.Width) / 2
        Copyright.Text = "Copyright © torvolor 2022"
    End Sub
End Class
