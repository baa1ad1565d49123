''' <summary>
''' Tests the help menu and the version check against the HTTP site at StubIP port 8080. SiteVersion
''' stores the version string on the site, and the form reads it when TimCheckVersion fires. The
''' version tests set My.Settings.SiteUrl after opening the form, since the check only comes some
''' seconds later. The save test plays the user in the modal save dialog with a WinForms timer,
''' because Clic does not return until the dialog has closed.
''' </summary>
Public Class HelpTests
    ''' <summary>The stand-in's site (stubs/Http.vb).</summary>
    Shared ReadOnly Site As String = "http://" & StubIP & ":8080/"

    ''' <summary>Puts V as the latest version on the stand-in's site.</summary>
    Shared Sub SiteVersion(V As String)
        Using Web As New WebClient
            Web.UploadString(Site & "version.txt", V)
        End Using
    End Sub

    <Fact>
    Public Sub HelpLabelShowsTheMenuAndXHidesIt()
        Dim F = OpenForm()
        Try
            Assert.False(F.MenuHelp.Visible)
            Clic(F.LabHelp)
            Assert.True(F.MenuHelp.Visible)
            F.Bt_CloseHelp.PerformClick()
            Assert.False(F.MenuHelp.Visible)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub NewerVersionOnTheSiteMakesLabNewVersionBlinkTheSameDoesNot()
        ' The site gets exactly the running assembly's version, so no newer version exists.
        SiteVersion(GetType(Form1).Assembly.GetName().Version.ToString)
        Dim F = OpenForm()
        Try
            Com_TCP_Client_Serveur.My.MySettings.Default.SiteUrl = Site ' before the check, 5 s after start
            SelectTab(F, "CIP") ' a tab where TimStatus runs
            ' The timer is off once the check has run, which marks the end of the first check.
            Assert.True(WaitFor(Function() Not F.TimCheckVersion.Enabled, 8000), "no version check")
            ' WaitFor returns False only if the label stayed hidden for the whole 2.5 s.
            Assert.False(WaitFor(Function() F.LabNewVersion.Visible, 2500))
            Assert.DoesNotContain("Version check", F.BoxReport.Text)
            ' The check again, as the timer makes it, with a newer version on the site.
            SiteVersion("99.0")
            ' Turning the timer back on repeats the check the way the timer starts it.
            F.TimCheckVersion.Enabled = True
            Assert.True(WaitFor(Function() F.LabNewVersion.Visible, 8000), F.BoxReport.Text)
            ' The label going hidden and then visible again shows it blinks rather than staying
            ' on.
            Assert.True(WaitFor(Function() Not F.LabNewVersion.Visible, 2500), "no blink")
            Assert.True(WaitFor(Function() F.LabNewVersion.Visible, 2500), "no blink")
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub FailedVersionCheckIsReportedOnly()
        SiteVersion("99.0")
        Dim F = OpenForm()
        Try
            ' SiteUrl points at port 8009 rather than the site's 8080. The test expects the check
            ' to fail there: the failure appears only in BoxReport, and LabNewVersion stays hidden
            ' even though the site holds 99.0.
            Com_TCP_Client_Serveur.My.MySettings.Default.SiteUrl = "http://" & StubIP & ":8009/"
            Assert.True(WaitFor(Function() F.BoxReport.Text.Contains("Version check: "), 8000))
            Assert.False(F.LabNewVersion.Visible)
        Finally
            CloseForm(F)
        End Try
    End Sub

    <Fact>
    Public Sub NewVersionLabelSavesTheSetupFileChosenInTheDialog()
        ' A folder of its own: the dialog lists the folder, and listing a busy /tmp can freeze it.
        Dim Dossier As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "hlp_" & Guid.NewGuid().ToString("N"))).FullName
        Dim Chemin As String = Path.Combine(Dossier, "setup.msi")
        Dim F = OpenForm()
        ' Plays the user in the save dialog: the path is typed in already, click Save.
        Dim Utilisateur As New System.Windows.Forms.Timer With {.Interval = 500}
        ' The tick runs on the UI thread, which the modal dialog keeps pumping. Every 500 ms it
        ' clicks a Save button, its text read without the & accelerator, in any open form other
        ' than F.
        AddHandler Utilisateur.Tick, Sub()
                                         ' ToList takes a copy first, since a click can close the
                                         ' dialog and change OpenForms during the loop.
                                         For Each Dialogue As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             If Dialogue Is F Then Continue For
                                             Dim Bouton = Boutons(Dialogue).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save")
                                             If Bouton IsNot Nothing Then Bouton.PerformClick()
                                         Next
                                     End Sub
        Try
            Com_TCP_Client_Serveur.My.MySettings.Default.SiteUrl = Site
            F.SaveFileDialog1.FileName = Chemin
            Utilisateur.Start()
            ' Clic returns only after the dialog has closed, so the timer can stop right after it.
            Clic(F.LabNewVersion)
            Utilisateur.Stop()
            Dim Attendu As Byte()
            Using Web As New WebClient
                Attendu = Web.DownloadData(Site & "setup.msi")
            End Using
            ' The saved file must equal, byte for byte, the setup.msi downloaded straight from the
            ' site.
            Assert.Equal(Attendu, File.ReadAllBytes(Chemin))
            Assert.Contains("Setup saved in " & Chemin, F.BoxReport.Text)
        Finally
            Utilisateur.Dispose()
            Directory.Delete(Dossier, True)
            CloseForm(F)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the buttons directly in C, then recursively those in every child, so buttons nested
    ''' in panels are found too.
    ''' </summary>
    Shared Function Boutons(C As Control) As IEnumerable(Of Button)
        Return C.Controls.OfType(Of Button).Concat(C.Controls.Cast(Of Control).SelectMany(AddressOf Boutons))
    End Function
End Class
