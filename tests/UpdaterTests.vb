' Tests that drive the real frmUpdater as the program starts it: New, then Show(), which under Mono runs Load and Shown.
Public Class UpdaterTests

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

  <Fact>
  Public Sub Start_LiestLokAdrUndSpeichertExePfad()
    Dim sLokAdr As String = Path.Combine(Application.StartupPath, "LokAdr.txt")
    File.WriteAllText(sLokAdr, "/tmp/erster/Demo.exe" & vbCrLf & "/tmp/zweiter/Demo.exe" & vbCrLf)
    Try
      Using frm As frmUpdater = Zeige("")
        Dim cbo As ComboBox = Steuerelement(Of ComboBox)(frm, "cboPfad")
        Assert.Equal(New Object() {"/tmp/erster/Demo.exe", "/tmp/zweiter/Demo.exe"}, cbo.Items.Cast(Of Object)().ToArray())
        Assert.Equal(3, Steuerelement(Of TabControl)(frm, "tabUpdates").TabPages.Count)
        Assert.Equal(Application.ExecutablePath, GetSetting("Bravanor", "Updater", "Path"))
      End Using
    Finally
      File.Delete(sLokAdr)
    End Try
  End Sub

End Class
