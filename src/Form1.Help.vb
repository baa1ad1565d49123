Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' ///////////////////////////////// Help and version //////////////////////////////////////////////
    ''' The site in My.Settings.SiteUrl holds version.txt (latest version), setup.msi and tutorial.html.

    ''' <summary>Shows the help menu with its X where the "?" is.</summary>
    Private Sub LabHelp_Click(sender As Object, e As EventArgs) Handles LabHelp.Click
        MenuHelp.Left = LabHelp.Right - MenuHelp.Width
        MenuHelp.Visible = True
    End Sub

    Private Sub Bt_CloseHelp_Click(sender As Object, e As EventArgs) Handles Bt_CloseHelp.Click
        MenuHelp.Visible = False
    End Sub

    Private Sub Lab_About_Click(sender As Object, e As EventArgs) Handles Lab_About.Click
        MessageBox.Show(Me.Text & vbCrLf & "Version " & My.Application.Info.Version.ToString, Lab_About.Text)
    End Sub

    ''' <summary>Asks the system to open the tutorial page in the browser.</summary>
    Private Sub Lab_Tutorial_Click(sender As Object, e As EventArgs) Handles Lab_Tutorial.Click
        Try
            Process.Start(My.Settings.SiteUrl & "tutorial.html")
        Catch ex As Exception
            report("Tutorial: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once, 5 s after start: a version on the site newer than this program's sets Newversion,
    ''' and TimStatus then makes LabNewVersion blink. A failed check only writes a report line.
    ''' </summary>
    Private Sub TimCheckVersion_Tick(sender As Object, e As EventArgs) Handles TimCheckVersion.Tick
        TimCheckVersion.Enabled = False
        Try
            Using Web As New System.Net.WebClient
                Newversion = New Version(Web.DownloadString(My.Settings.SiteUrl & "version.txt").Trim()) > My.Application.Info.Version
            End Using
        Catch ex As Exception
            report("Version check: " & ex.Message)
        End Try
    End Sub

    ''' <summary>Downloads the setup file to the path chosen in SaveFileDialog1.</summary>
    Private Sub LabNewVersion_Click(sender As Object, e As EventArgs) Handles LabNewVersion.Click
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Using Web As New System.Net.WebClient
                Web.DownloadFile(My.Settings.SiteUrl & "setup.msi", SaveFileDialog1.FileName)
            End Using
            report("Setup saved in " & SaveFileDialog1.FileName)
        Catch ex As Exception
            report("Download: " & ex.Message)
        End Try
    End Sub
End Class
