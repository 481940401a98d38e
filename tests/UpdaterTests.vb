' Tests that drive the real frmUpdater as the program starts it: New, then Show(), which under Mono runs Load and Shown.
' The web folder is the stand-in server in stubs/, reached through http_proxy (tests/run starts it).
Public Class UpdaterTests

  Private ReadOnly sLokAdr As String = Path.Combine(Application.StartupPath, "LokAdr.txt")
  Private ReadOnly sWebOrdner As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/site/Downloads/Demo/")

  ' A local Updates.txt: Demo.dat is older than on the web, Liesmich.txt as new as there, Daten/Karte.dat is missing.
  Private ReadOnly sLokaleUpdates As String = Join({"Bitte diese Datei nicht manuell verändern!", "Demo 1.0",
    "http://www.bravanor.example/Downloads/Demo", "Demo.dat,Liesmich.txt",
    "2025-11-02" & vbTab & "[0]Erste Version", "2025-11-02" & vbTab & "[1]Erste Fassung"}, vbCrLf)

  ' Shows the form; sStart is the start parameter that Load would have read from Command() (the runner's own arguments here).
  Private Function Zeige(ByVal sStart As String) As frmUpdater
    Dim frm As New frmUpdater
    AddHandler frm.Load, Sub() GetType(frmUpdater).GetField("sStartParameter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, sStart)
    frm.Show()
    Return frm
  End Function

  Private Function Steuerelement(Of T As Control)(ByVal frm As frmUpdater, ByVal sName As String) As T
    Return CType(frm.Controls.Find(sName, True)(0), T)
  End Function

  ' A program folder of its own with Demo.exe and, where given, a local Updates.txt.
  Private Function ProgrammOrdner(ByVal sUpdates As String) As String
    Dim sOrdner As String = Path.Combine(Path.GetTempPath(), "Updater" & Guid.NewGuid().ToString("N"), "Demo")
    Directory.CreateDirectory(sOrdner)
    File.WriteAllText(Path.Combine(sOrdner, "Demo.exe"), "")
    If sUpdates <> "" Then File.WriteAllText(Path.Combine(sOrdner, "Updates.txt"), sUpdates)
    Return sOrdner
  End Function

  ' The path as the code expects it on Windows; MONO_IOMAP=all maps it back.
  Private Function Windows(ByVal sPfad As String) As String
    Return sPfad.Replace("/", "\")
  End Function

  Private Function Markiert(ByVal frm As frmUpdater) As Object()
    Return Steuerelement(Of DataGridView)(frm, "grdFiles").Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value).ToArray()
  End Function

  <Fact>
  Public Sub Start_LiestLokAdrUndSpeichertExePfad()
    File.WriteAllText(sLokAdr, "/tmp/erster/Demo.exe" & vbCrLf & "/tmp/zweiter/Demo.exe" & vbCrLf)
    Using frm As frmUpdater = Zeige("")
      Dim cbo As ComboBox = Steuerelement(Of ComboBox)(frm, "cboPfad")
      Assert.Equal(New Object() {"/tmp/erster/Demo.exe", "/tmp/zweiter/Demo.exe"}, cbo.Items.Cast(Of Object)().ToArray())
      Assert.Equal(3, Steuerelement(Of TabControl)(frm, "tabUpdates").TabPages.Count)
      Assert.Equal(Application.ExecutablePath, GetSetting("Bravanor", "Updater", "Path"))
    End Using
  End Sub

  <Fact>
  Public Sub StartMitExePfad_UndUpdatesKnopf_VergleichenLokalMitWeb()
    Dim sExe As String = ProgrammOrdner(sLokaleUpdates) & "/Demo.exe"
    Using frm As frmUpdater = Zeige(sExe)
      For Each bWieder As Boolean In {False, True}
        If bWieder Then Steuerelement(Of Button)(frm, "cmdVergleich").PerformClick()
        Assert.Equal(New Object() {True, Nothing, True}, Markiert(frm))
        Assert.Equal(2, Steuerelement(Of DataGridView)(frm, "grdLokal").Rows.Count)
        Assert.Equal(4, Steuerelement(Of DataGridView)(frm, "grdWeb").Rows.Count)
        Assert.Equal("Demo 1.1 - ein Beispielprogramm", Steuerelement(Of Label)(frm, "lblProgrammInfo").Text)
        Assert.Equal("http://www.bravanor.example/Downloads/Demo", Steuerelement(Of Label)(frm, "lblWebAdress").Text)
      Next
      Assert.Contains(sExe, Steuerelement(Of ComboBox)(frm, "cboPfad").Items.Cast(Of String)())
      Assert.Contains(sExe, File.ReadAllLines(sLokAdr))
    End Using
  End Sub

  <Fact>
  Public Sub OhneUpdatesTxt_HoltSieUeberProjekteTxtUndVergleicht()
    Dim sOrdner As String = ProgrammOrdner("")
    Using frm As frmUpdater = Zeige(Windows(sOrdner) & "\Demo.exe")
      Assert.StartsWith("Bitte diese Datei", File.ReadAllText(Path.Combine(sOrdner, "Updates.txt")))
      Assert.Equal("http://www.bravanor.example/Downloads/Demo", Steuerelement(Of Label)(frm, "lblWebAdress").Text)
      Assert.Equal(New Object() {Nothing, Nothing, Nothing}, Markiert(frm))
    End Using
  End Sub

  <Fact>
  Public Sub Download_SchreibtMarkierteDateienUndNeueUpdatesTxt()
    Dim sOrdner As String = ProgrammOrdner(sLokaleUpdates)
    Using frm As frmUpdater = Zeige(Windows(sOrdner) & "\Demo.exe")
      Dim grd As DataGridView = Steuerelement(Of DataGridView)(frm, "grdFiles")
      ' Liesmich.txt ticked by hand (a text file, decoded), and a name that leads outside the folder; Daten/Karte.dat comes chunked, with no length.
      grd.Item(0, 1).Value = True
      grd.Rows.Add(True, "../Projekte.txt", "", "")
      Steuerelement(Of Button)(frm, "cmdDownload").PerformClick()
      Assert.Equal(File.ReadAllBytes(sWebOrdner & "Demo.dat"), File.ReadAllBytes(Path.Combine(sOrdner, "Demo.dat")))
      Assert.Equal(File.ReadAllBytes(sWebOrdner & "Daten/Karte.dat"), File.ReadAllBytes(Path.Combine(sOrdner, "Daten/Karte.dat")))
      Assert.Equal("Demo 1.1" & vbCrLf & "Grüße aus dem Beispielordner." & vbCrLf, File.ReadAllText(Path.Combine(sOrdner, "Liesmich.txt")))
      Assert.False(File.Exists(Path.Combine(sOrdner, "../Projekte.txt")))
      Assert.Equal("Demo.dat,Liesmich.txt,Daten/Karte.dat", File.ReadAllLines(Path.Combine(sOrdner, "Updates.txt"))(3))
      ' The rewritten Updates.txt keeps the two local updates and adds one line per downloaded file: nothing is newer now.
      Steuerelement(Of Button)(frm, "cmdVergleich").PerformClick()
      Assert.Equal(5, Steuerelement(Of DataGridView)(frm, "grdLokal").Rows.Count)
      Assert.Equal(New Object() {Nothing, Nothing, Nothing}, Markiert(frm))
    End Using
  End Sub

  <Fact>
  Public Sub ZuletztBenutzterPfad_OhneUpdatesTxt_MeldetEsUndStartetDasProgramm()
    Dim sExe As String = Windows(Application.StartupPath) & "\Updater.exe"
    File.WriteAllText(sLokAdr, sExe & vbCrLf)
    Using frm As frmUpdater = Zeige("")
      Steuerelement(Of ComboBox)(frm, "cboPfad").SelectedIndex = 0
      Assert.Equal("Es existiert keine Datei 'Updates.txt' im angegebenen Ordner!", Steuerelement(Of Label)(frm, "lblInfo").Text)
      Steuerelement(Of Button)(frm, "cmdStart").PerformClick()
    End Using
    Dim prc As Process = Nothing
    For i As Integer = 1 To 100
      prc = Process.GetProcesses().FirstOrDefault(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(sExe))
      If prc IsNot Nothing Then Exit For
      Threading.Thread.Sleep(100)
    Next
    Assert.NotNull(prc)
    prc.Kill()
  End Sub

  <Fact>
  Public Sub LogoKlick_OeffnetDieWebseiteImBrowser()
    ' BROWSER, the browser that xdg-open runs outside a desktop, is a script that writes down the URL it gets.
    Dim sOrdner As String = Path.GetDirectoryName(ProgrammOrdner(""))
    Dim sSkript As String = Path.Combine(sOrdner, "browser.sh")
    Dim sUrlDatei As String = Path.Combine(sOrdner, "url.txt")
    File.WriteAllText(sSkript, "#!/bin/sh" & vbLf & "echo ""$1"" > """ & sUrlDatei & """" & vbLf)
    Process.Start("chmod", "+x " & sSkript).WaitForExit()
    Environment.SetEnvironmentVariable("BROWSER", sSkript)
    Using frm As frmUpdater = Zeige("")
      GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Steuerelement(Of PictureBox)(frm, "picLogo"), {EventArgs.Empty})
    End Using
    For i As Integer = 1 To 100
      If File.Exists(sUrlDatei) AndAlso File.ReadAllText(sUrlDatei) <> "" Then Exit For
      Threading.Thread.Sleep(100)
    Next
    Assert.Equal("http://www.Bravanor.example" & vbLf, File.ReadAllText(sUrlDatei))
  End Sub

End Class
