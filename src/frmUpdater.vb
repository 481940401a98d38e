Imports System.Text
Imports System.IO

''' <summary>
''' A form that reads an Updates.txt beside a chosen program file, loads the Updates.txt found at
''' the web address named inside it, and shows both in grids. It then downloads the checked files
''' into the program folder and writes the local list again.
''' </summary>
Public Class frmUpdater

  ''' <summary>
  ''' One entry per file index: Name comes from the comma list on the fourth line of an Updates.txt,
  ''' and Changed holds the newest date found among that index's update lines.
  ''' </summary>
  Private Structure DateienType
    Dim Name As String
    Dim Changed As Date
  End Structure

  ''' <summary>
  ''' Holds the command line captured in InitUpdater; frmUpdater_Shown uses it once as a program
  ''' path and then clears it.
  ''' </summary>
  Private sStartParameter As String
  ''' <summary>
  ''' Filled by ReadUpdates from the local list and tWeb from the web list; FillGrdFiles pairs the
  ''' two arrays by equal index, so both lists must name their files in the same order.
  ''' </summary>
  Private tLoc() As DateienType
  Private tWeb() As DateienType
  ''' <summary>
  ''' Folder of the chosen program without a trailing separator; Updates.txt is always read from and
  ''' written to this folder.
  ''' </summary>
  Private sDateiPfad As String
  Private sDateiName As String

  ''' <summary>
  ''' Splits the path at its last backslash, or at its last slash if there is none. For
  ''' "C:\Prog\app.exe" the split is at position 8, giving "C:\Prog" and "app.exe". A bare name is
  ''' first resolved against the current directory so that it gains a separator.
  ''' </summary>
  Private Sub SetPfadAndDatei(ByVal Pfad As String)
    Dim lStelle As Integer
    Dim sText As String

    sText = ClearString(Pfad)
    If InStr(sText, "\") = 0 And InStr(sText, "/") = 0 Then sText = Path.GetFullPath(sText)
    lStelle = InStrRev(sText, "\")
    If lStelle = 0 Then
      lStelle = InStrRev(sText, "/")
    End If
    sDateiPfad = Mid(sText, 1, lStelle - 1)
    sDateiName = Mid(sText, lStelle + 1, Len(sText) - lStelle)
  End Sub

  ''' <summary>
  ''' Reads the index from an "[n]" prefix. Val takes the two characters after the bracket and stops
  ''' at the first non-digit, so "[3]x" gives 3 and "[12]x" gives 12. Only two digits are read, and
  ''' text without a leading bracket counts as index 0.
  ''' </summary>
  Private Function GetFileNumber(ByVal sFileName As String) As Int16
    Dim lZahl As Int16

    lZahl = 0
    sFileName = Trim(sFileName)
    If Mid(sFileName, 1, 1) = "[" Then
      lZahl = Val(Mid(sFileName, 2, 2))
    End If
    Return lZahl
  End Function

  ''' <summary>
  ''' Keeps only characters with code 32 or higher, which strips CR, LF and tabs from paths and
  ''' addresses taken from labels or from lines of the lists.
  ''' </summary>
  Private Function ClearString(ByVal sText As String) As String
    Dim bAscii As System.Byte
    Dim i As Short

    ClearString = ""
    For i = 1 To Len(sText)
      bAscii = Asc(Mid(sText, i, 1))
      If bAscii >= 32 Then ClearString = ClearString & Chr(bAscii)
    Next
  End Function

  ''' <summary>
  ''' Puts a CR before every LF that does not already follow one, so text with bare LF line ends
  ''' still splits on vbCrLf. For example, "a" LF "b" becomes "a" CR LF "b". bLastAscii starts at 0,
  ''' so a leading LF is also repaired.
  ''' </summary>
  Private Function RepairCrLf(ByVal sText As String) As String
    Dim i As Integer
    Dim bAscii As Byte
    Dim bLastAscii As Byte
    Dim sb As StringBuilder

    RepairCrLf = ""

    sb = New StringBuilder
    For i = 1 To Len(sText)
      bAscii = Asc(Mid(sText, i, 1))
      If bAscii = 10 And bLastAscii <> 13 Then
        sb.Append(vbCr)
      End If
      sb.Append(Chr(bAscii))
      bLastAscii = bAscii
    Next
    RepairCrLf = sb.ToString
  End Function

  Private Sub ReadUpdates(ByVal sUpdates As String, ByRef tDat() As DateienType, ByVal grdDat As DataGridView, ByVal lblInfo As System.Windows.Forms.Label)
    Dim s() As String
    Dim sName As String
    Dim iDatNum As Short
    Dim dDatum As Date
    Dim i As Short
    Dim sZeile() As String
    Dim aRow() As String
    Dim iMaxNum As Short

    ' Alle UpdateZeilen
    s = Split(sUpdates, vbCrLf)
    If UBound(s) < 3 Then Exit Sub

    ' Programm-Informationen
    lblProgrammInfo.Text = s(1)
    ' Both lists write this label, so after Vergleich it holds the address from the web list;
    ' StartDownload and CreateNewUpdatesText read it from here.
    lblWebAdress.Text = s(2)

    ' Alle lokalen Dateien erfassen
    sZeile = Split(s(3), ",")
    iMaxNum = UBound(sZeile)
    ' ReDim without Preserve resets every Changed to the default Date, so any dated line for an
    ' index is later than it.
    ReDim tDat(iMaxNum)
    sName = ""
    For i = 0 To iMaxNum
      If sName <> "" Then sName = sName & ", "
      ' Builds the label text, for example "[0]a.exe, [1]b.dll".
      sName = sName & "[" & i.ToString & "]" & sZeile(i)
      tDat(i).Name = sZeile(i)
    Next i
    lblInfo.Text = sName

    ' Zeilen zählen
    For i = 4 To UBound(s)
      ' Datei ermitteln
      sZeile = Split(s(i), vbTab)

      ' Datentext vorhanden
      If UBound(sZeile) >= 1 Then
        ' Converts the text to Date by implicit conversion, which follows the current culture's
        ' date format.
        dDatum = sZeile(0)
        iDatNum = GetFileNumber(sZeile(1))
        ' Lines whose index lies beyond the file list are skipped and do not appear in the grid.
        If iDatNum > UBound(tDat) Then Continue For
        sName = tDat(iDatNum).Name
        ' Datum aufzeichnen
        If dDatum > tDat(iDatNum).Changed Then
          tDat(iDatNum).Changed = dDatum
        End If
        ' Web-DataGrid füllen
        ReDim aRow(2)
        aRow(0) = sZeile(0)
        aRow(1) = sName
        aRow(2) = sZeile(1)
        grdDat.Rows.Add(aRow)
      End If
    Next
  End Sub

  ''' <summary>
  ''' Sends a GET request with a timeout of 120000 ms, which is two minutes, then reads the reply as
  ''' UTF-8 and normalises its line ends. On any error it shows a message and returns Nothing.
  ''' Application.Exit does not stop the caller, so callers still receive that Nothing.
  ''' </summary>
  Public Function GetHTMLPage(ByVal URL As String) As String
    Dim req As System.Net.WebRequest
    Dim resp As System.Net.WebResponse
    Dim reader As StreamReader
    Dim sHTMLText As String

    GetHTMLPage = ""
    Try
      req = System.Net.WebRequest.Create(URL)
      req.Method = "GET"
      req.Timeout = 120000
      resp = req.GetResponse()
      reader = New StreamReader(resp.GetResponseStream, System.Text.Encoding.UTF8)
      sHTMLText = reader.ReadToEnd()
      reader.Close()
      resp.Close()
      GetHTMLPage = RepairCrLf(sHTMLText)
    Catch exError As Exception
      MsgBox(exError.Message & vbCrLf & "URL:" & vbCrLf & URL, MsgBoxStyle.Critical, "Fehler beim Laden eines Dokumentes")
      GetHTMLPage = Nothing
      resp = Nothing
      req = Nothing
      Application.Exit()
    End Try
  End Function

  ''' <summary>
  ''' Reads the file unchanged, without RepairCrLf, so a local list splits into lines only if it
  ''' already uses CR LF.
  ''' </summary>
  Private Function GetLocalPage(ByVal sAdr As String) As String
    Dim reader As StreamReader

    GetLocalPage = ""
    reader = File.OpenText(sAdr)
    GetLocalPage = reader.ReadToEnd
    reader.Close()
  End Function

  ''' <summary>
  ''' Compares the last four characters with ".txt" or ".xml", and the last five with ".html".
  ''' </summary>
  Private Function IsTextDatei(ByVal sDatei As String) As Boolean
    Dim sEnd As String

    sEnd = LCase(Mid(sDatei, Len(sDatei) - 3, 4))
    Return sEnd = ".txt" Or LCase(Mid(sDatei, Len(sDatei) - 4)) = ".html" Or sEnd = ".xml"
  End Function

  ''' <summary>
  ''' Because the text goes through GetHTMLPage, the saved file is written after UTF-8 decoding and
  ''' line-end repair, not as the original bytes.
  ''' </summary>
  Private Function DownloadTextDatei(ByVal sURL As String, ByVal sLocal As String) As Boolean
    Dim writer As System.IO.StreamWriter
    Dim sText As String

    sText = GetHTMLPage(sURL)
    If sText Is Nothing Then Return False
    writer = New StreamWriter(sLocal)
    writer.Write(sText)
    writer.Close()
    Return True
  End Function

  ''' <summary>
  ''' A path containing any dot is treated as a file path, and its last segment after "/" (or else
  ''' "\") is dropped. For "C:\P\a.dll" the separator sits at position 5, which gives "C:\P". A
  ''' separator at position 1, or none at all, returns False.
  ''' </summary>
  Private Function CreateDirectoryIfNotExists(ByVal Pfad As String) As Boolean
    Dim i As Integer

    i = InStr(Pfad, ".")
    If i > 0 Then
      i = InStrRev(Pfad, "/")
      If i = 0 Then
        i = InStrRev(Pfad, "\")
      End If
      If i < 2 Then
        Return False
      End If
      Pfad = Mid(Pfad, 1, i - 1)
    End If
    If Not IO.Directory.Exists(Pfad) Then
      IO.Directory.CreateDirectory(Pfad)
    End If
    If IO.Directory.Exists(Pfad) Then
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' Creates the target folder, then saves text types through DownloadTextDatei and all others byte
  ''' by byte. It returns False when the folder cannot be made or the download fails.
  ''' </summary>
  Private Function DateiDownload(ByVal sURL As String, ByVal sLocal As String) As Boolean
    Dim str As IO.Stream
    Dim fs As IO.FileStream
    Dim b As Integer
    Dim Length As Integer
    Dim req As System.Net.WebRequest
    Dim resp As System.Net.WebResponse
    Dim br As BinaryReader
    Dim ex As Exception

    DateiDownload = True
    If Not CreateDirectoryIfNotExists(sLocal) Then
      Return False
    End If
    Try
      If IsTextDatei(sURL) Then
        DateiDownload = DownloadTextDatei(sURL, sLocal)
      Else
        req = System.Net.WebRequest.Create(sURL)
        resp = req.GetResponse()
        str = resp.GetResponseStream()
        br = New IO.BinaryReader(str)
        fs = New IO.FileStream(sLocal, IO.FileMode.Create)
        Length = CInt(resp.ContentLength)
        ' DoEvents lets the size text paint before the copy blocks the form.
        lblInfo.Text = "Dateigröße: " & Length.ToString & " Bytes"
        Application.DoEvents()

        ' ContentLength is -1 when the server sends no length; the whole stream is then copied at
        ' once, and the loop below runs zero times.
        If Length < 0 Then str.CopyTo(fs)
        For b = 1 To Length
          fs.WriteByte(br.ReadByte)
          ' The percentage follows b out of Length; for example, byte 512 of 2048 sets the bar to
          ' 25.
          pgrBalken.Value = CInt(b / Length * 100)
        Next b

        fs.Flush()
      End If
    Catch ex
      DateiDownload = False
      MsgBox(ex.Message & vbCrLf & "URL:" & vbCrLf & sURL & vbCrLf & "Lokal:" & vbCrLf & sLocal, MsgBoxStyle.Critical, "Fehler beim Download einer Datei")
    Finally
      ' Runs on success and on failure alike; on the text path neither object was created, so
      ' nothing is closed here.
      If fs IsNot Nothing Then fs.Close()
      If resp IsNot Nothing Then resp.Close()
    End Try
  End Function

  ''' <summary>
  ''' Adds one grid row per web entry, so row index equals tWeb index; this relies on Vergleich
  ''' clearing the grid first. Column 0 is the download check box, 1 the name, 2 the local date and
  ''' 3 the web date. Names of two characters or fewer get a locked check box.
  ''' </summary>
  Private Sub FillGrdFiles()
    Dim iIndexLoc As Int16
    Dim iIndexWeb As Int16

    If tLoc Is Nothing Or tWeb Is Nothing Then Exit Sub
    iIndexLoc = UBound(tLoc)

    With grdFiles
      For iIndexWeb = 0 To UBound(tWeb)
        ' Web Datensatz
        .Rows.Add()
        If Len(tWeb(iIndexWeb).Name) > 2 Then
          .Item(0, iIndexWeb).ReadOnly = False
          .Item(1, iIndexWeb).Value = tWeb(iIndexWeb).Name
          ' Shows the first ten characters of the culture-formatted date, which is the date part
          ' in common formats.
          .Item(3, iIndexWeb).Value = Mid(tWeb(iIndexWeb).Changed.ToString, 1, 10)
          ' Kein lokaler Eintrag
          If iIndexWeb > iIndexLoc Then
            .Item(0, iIndexWeb).Value = True
          Else
            ' Loc Datensatz
            .Item(2, iIndexWeb).Value = Mid(tLoc(iIndexWeb).Changed.ToString, 1, 10)
            ' Datei aktualisieren
            If tWeb(iIndexWeb).Changed > tLoc(iIndexWeb).Changed Then
              .Item(0, iIndexWeb).Value = True
            End If
          End If
        Else
          .Item(0, iIndexWeb).ReadOnly = True
        End If
      Next
    End With
  End Sub

  ''' <summary>
  ''' The local list is read first because it sets the web address, and the web list is loaded from
  ''' that address plus "/Updates.txt". If the web list yields fewer than four lines, tWeb keeps
  ''' what it held before.
  ''' </summary>
  Private Sub Vergleich()
    Dim sLocalAdr As String
    Dim sWebAdr As String
    Dim sHTML As String

    lblInfo.Text = "Lokale Updateliste wird untersucht..."
    grdFiles.Rows.Clear()
    grdLokal.Rows.Clear()
    grdWeb.Rows.Clear()

    ' Lokale Datei ?
    sLocalAdr = sDateiPfad & "\Updates.txt"
    If File.Exists(sLocalAdr) Then
      sHTML = GetLocalPage(sLocalAdr)
      ReadUpdates(sHTML, tLoc, grdLokal, lblLokal)
    Else
      lblInfo.Text = "Es existiert keine Datei 'Updates.txt' im angegebenen Ordner!"
      Exit Sub
    End If

    ' Web informationen holen
    lblInfo.Text = "Internet- Updateliste wird untersucht..."
    Application.DoEvents()
    sWebAdr = ClearString(lblWebAdress.Text & "/Updates.txt")
    sHTML = GetHTMLPage(sWebAdr)
    ReadUpdates(sHTML, tWeb, grdWeb, lblWeb)

    FillGrdFiles()
    cmdDownload.Enabled = True
    lblInfo.Text = "Infos zu Updates übertragen." & vbCrLf & _
    "Achtung: Durch 'Download' werden selektierte Dateien ohne Warnung überschrieben!"
  End Sub

  ''' <summary>
  ''' Downloads every checked row from the web address into the program folder. For each success it
  ''' appends a line of today's date, a tab, "[row]", and the web date. The row number equals the
  ''' tWeb index, so the next ReadUpdates credits that date to the same file.
  ''' </summary>
  Private Sub StartDownload()
    Dim i As Short
    Dim sDatei As String
    Dim sAnhang As String
    Dim sLokalAdr As String
    Dim sUpdateAdr As String

    lblInfo.Text = "Starte Downloads..."
    pgrBalken.Visible = True
    sLokalAdr = ClearString(sDateiPfad)
    sUpdateAdr = ClearString(lblWebAdress.Text)
    sAnhang = ""
    With grdFiles
      For i = 0 To .Rows.Count - 1
        If .Item(0, i).Value = True Then
          sDatei = .Item(1, i).Value
          .Rows(i).Selected = True
          ' IstImOrdner runs first, so a name that resolves outside the folder, such as one
          ' starting with "..\", is never downloaded.
          If IstImOrdner(sLokalAdr, sLokalAdr & "\" & sDatei) AndAlso DateiDownload(sUpdateAdr & "/" & sDatei, sLokalAdr & "\" & sDatei) Then
            sAnhang = sAnhang & Mid(Now.Date.ToString, 1, 10) & vbTab & "[" & i.ToString & "]" & "Update Stand: " & .Item(3, i).Value & vbCrLf
          End If
        End If
      Next
    End With
    CreateNewUpdatesText(sAnhang)
    pgrBalken.Visible = False
    lblInfo.Text = "Downloads beendet"
  End Sub

  ''' <summary>
  ''' Resolves both paths and requires the target to be longer than the base and to start with it,
  ''' ignoring case. The added separator stops "C:\App" from matching "C:\AppX\f". For example,
  ''' "C:\App\..\x.exe" resolves to "C:\x.exe" and fails. Paths that cannot be resolved also return
  ''' False.
  ''' </summary>
  Private Function IstImOrdner(ByVal sBasis As String, ByVal sZiel As String) As Boolean
    Dim sBasisVoll As String
    Dim sZielVoll As String

    Try
      sBasisVoll = Path.GetFullPath(sBasis & "\")
      If Not sBasisVoll.EndsWith(Path.DirectorySeparatorChar.ToString) Then
        sBasisVoll = sBasisVoll & Path.DirectorySeparatorChar
      End If
      sZielVoll = Path.GetFullPath(sZiel)
    Catch ex As Exception
      Return False
    End Try
    Return sZielVoll.Length > sBasisVoll.Length AndAlso sZielVoll.StartsWith(sBasisVoll, StringComparison.OrdinalIgnoreCase)
  End Function

  ''' <summary>
  ''' The joined names become the fourth line of the new local list, so the local file order follows
  ''' the web list.
  ''' </summary>
  Private Function GetWebDateien() As String
    Dim i As Short

    GetWebDateien = ""
    For i = 0 To UBound(tWeb)
      If i > 0 Then GetWebDateien = GetWebDateien & ","
      GetWebDateien = GetWebDateien & tWeb(i).Name
    Next
  End Function

  ''' <summary>
  ''' Rebuilds the earlier local update lines from grdLokal, using the date in column 0 and the raw
  ''' "[n]text" field in column 2; the derived name is left out.
  ''' </summary>
  Private Function GetLocUpdates() As String
    Dim i As Short

    GetLocUpdates = ""
    With grdLokal
      For i = 0 To .Rows.Count - 1
        If i > 0 Then
          GetLocUpdates = GetLocUpdates & vbCrLf
        End If
        GetLocUpdates = GetLocUpdates & .Item(0, i).Value & vbTab & .Item(2, i).Value
      Next
    End With
  End Function

  ''' <summary>
  ''' Writes the lines in the order ReadUpdates expects, then the old update lines, then the new
  ''' ones, and replaces the whole file. An empty local grid leaves one blank line, which
  ''' ReadUpdates skips because it has no tab.
  ''' </summary>
  Private Sub CreateNewUpdatesText(ByVal sAnhang As String)
    Dim sAllText As String
    Dim writer As StreamWriter

    sAllText = "Bitte diese Datei nicht manuell verändern!" & vbCrLf

    ' Programm-Infos
    sAllText = sAllText & ClearString(lblProgrammInfo.Text) & vbCrLf
    sAllText = sAllText & ClearString(lblWebAdress.Text) & vbCrLf

    ' Web-Dateien
    sAllText = sAllText & GetWebDateien() & vbCrLf

    ' Lokale Updates
    sAllText = sAllText & GetLocUpdates() & vbCrLf

    ' Anhang
    sAllText = sAllText & sAnhang

    Try
      writer = New StreamWriter(ClearString(sDateiPfad) & "/Updates.txt")
      writer.Write(sAllText)
      writer.Close()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "Fehler beim Erstellen der lokalen Datei 'Updates.txt'")
    End Try
  End Sub

  ''' <summary>
  ''' Stores the executable path with SaveSetting, sets the grid column widths, and loads earlier
  ''' program paths from LokAdr.txt beside the executable, one per line, into the combo box.
  ''' </summary>
  Private Sub InitUpdater()
    Dim sLocAdr As String
    Dim reader As StreamReader
    Dim sWebAdr As String = "http://bravanor.example/downloads/"

    SaveSetting("Bravanor", "Updater", "Path", Application.ExecutablePath)
    ' Spaltenbreite für die DataGrids festlegen
    With grdFiles
      .Columns(0).Width = 60
      .Columns(1).Width = 160
      .Columns(2).Width = 80
      .Columns(3).Width = 80
    End With
    grdLokal.Columns(2).Width = 600
    grdWeb.Columns(2).Width = 600

    ' Zuletzt benutzte lokale Adressen einlesen
    sLocAdr = Application.StartupPath & "\LokAdr.txt"
    If File.Exists(sLocAdr) Then
      reader = New StreamReader(sLocAdr)
      While Not reader.EndOfStream
        cboPfad.Items.Add(reader.ReadLine)
      End While
      reader.Close()
    End If
    ' Command() returns the arguments after the program name.
    sStartParameter = Command()
  End Sub

  Private Sub frmUpdater_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
    SelbstTest()
  End Sub

  Private Sub frmUpdater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    lblInfo.Text = ""
    InitUpdater()
  End Sub

  ''' <summary>
  ''' Me.Close does not end this method, so a new instance still starts. That instance receives the
  ''' startup path and extra comma fields as its start parameter, which frmUpdater_Shown passes to
  ''' SetExePath.
  ''' </summary>
  Private Sub SelbstTest()
    Dim sParameter As String

    Me.Close()
    sParameter = Application.StartupPath & ",Testnutzer,1,17.9.2008"
    Process.Start(Application.ExecutablePath, sParameter)
  End Sub

  Private Sub cmdVergleich_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVergleich.Click
    LookForUpdates("")
  End Sub

  Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
    StartDownload()
  End Sub

  ''' <summary>
  ''' Returns the chosen file, or "" when the dialog is cancelled; StartPfad only sets the starting
  ''' folder.
  ''' </summary>
  Private Function ExeOeffnen(Optional ByVal StartPfad As String = "") As String
    ExeOeffnen = ""
    With dlgOpenFile
      ' Wenn Dateiname vom Benutzer übergeben
      If StartPfad <> "" Then
        .InitialDirectory = StartPfad
      End If
      .Title = "Bitte eine Bravanor Exe-Datei auswählen!"
      .Filter = "Anwendungen (*.exe)|*.exe|Alle Dateien(*.*)|*.*"
      .FilterIndex = 1
      If .ShowDialog() = Windows.Forms.DialogResult.OK Then
        ExeOeffnen = .FileName
      End If
    End With
  End Function

  Private Sub cmdPfad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPfad.Click
    ' A cancelled dialog passes "", and LookForUpdates then falls back to the current program
    ' path.
    LookForUpdates(ExeOeffnen(sDateiPfad))
  End Sub

  ''' <summary>
  ''' Loads a project list whose lines read "name;base address". For the first line whose first
  ''' field equals the program name, ignoring case, it downloads the base address plus
  ''' "/Updates.txt" into the program folder. StartsWith only pre-filters, so "app" does not match a
  ''' line for "app2.exe".
  ''' </summary>
  Private Function CheckForExe(ByVal ExeName As String) As Boolean
    Dim sContent As String
    Dim sLines() As String
    Dim sColumns() As String
    Dim i As Integer

    CheckForExe = False
    sContent = GetHTMLPage("http://www.bravanor.example/Downloads/Projekte.txt")
    sLines = Split(sContent, vbCrLf)
    For i = 0 To UBound(sLines)
      If sLines(i).StartsWith(ExeName, StringComparison.OrdinalIgnoreCase) Then
        sColumns = Split(sLines(i), ";")
        If LCase(sColumns(0)) = LCase(ExeName) Then
          If DateiDownload(sColumns(1) & "/Updates.txt", sDateiPfad & "\Updates.txt") Then
            CheckForExe = True
          Else
            MsgBox("Software gefunden, aber keine Updates verfügbar.")
          End If
          Exit For
        End If
      End If
    Next
  End Function

  ''' <summary>
  ''' The address is appended to LokAdr.txt and the combo box only if no item equals it already,
  ''' which keeps both free of repeats.
  ''' </summary>
  Private Sub AdresseSpeichern(ByVal sNewAdr As String)
    Dim bFound As Boolean
    Dim i As Integer
    Dim sPath As String
    Dim writer As StreamWriter

    ' Pfad bereits als String vorhanden
    bFound = False
    For i = 0 To cboPfad.Items.Count - 1
      If cboPfad.Items(i) = sNewAdr Then
        bFound = True
      End If
    Next
    ' Neue Adresse -> Datei und Combobox erweitern
    If Not bFound Then
      sPath = Application.StartupPath & "\LokAdr.txt"
      writer = New StreamWriter(sPath, True)
      writer.WriteLine(sNewAdr)
      writer.Close()
      cboPfad.Items.Add(sNewAdr)
    End If
  End Sub

  ''' <summary>
  ''' Keeps showing the file dialog until an existing file is chosen, so an empty path always opens
  ''' it. Cancelling returns False and leaves the current path unchanged.
  ''' </summary>
  Private Function SetExePath(Optional ByVal sPfad As String = "") As Boolean
    Dim bPathIsCorrect As Boolean = True

    While Not File.Exists(sPfad)
      sPfad = ExeOeffnen("")
      If sPfad = "" Then
        bPathIsCorrect = False
        Return bPathIsCorrect
      End If
    End While
    SetPfadAndDatei(sPfad)
    cboPfad.Text = sPfad
    AdresseSpeichern(sPfad)
    cmdStart.Enabled = True
    Return bPathIsCorrect
  End Function

  ''' <summary>
  ''' If no local list exists, CheckForExe tries to fetch one into the program folder. The call
  ''' without an argument then finds that file and goes on to Vergleich.
  ''' </summary>
  Private Sub LookForUpdates(Optional ByVal sPfad As String = "")
    ' Nur initialisieren, wenn kein Pfad übergeben
    If sPfad = "" Then sPfad = sDateiPfad & "\" & sDateiName
    ' Exe Pfad wurde bei Dateiöffnen korrekt übergeben
    If Not SetExePath(sPfad) Then Exit Sub
    lblInfo.Text = "Bitte warten..."
    Application.DoEvents()
    If File.Exists(sDateiPfad & "\Updates.txt") Then
      ' Vergleich lokal mit web
      Vergleich()
    Else
      ' Software evt. vorhanden und neuer Pfad angebbar
      If CheckForExe(sDateiName) Then
        LookForUpdates()
      Else
        MsgBox("Die Datei " & sDateiName & " kann nicht gefunden werden!", MsgBoxStyle.Information)
      End If
    End If
  End Sub

  Private Sub cboPfad_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPfad.SelectedIndexChanged
    ' Vergleich runs even if SetExePath returns False, and then uses the previous path.
    SetExePath(cboPfad.Text)
    Vergleich()
  End Sub

  ''' <summary>
  ''' The updater quits only after the program has started; if the start fails, it shows the message
  ''' and stays open.
  ''' </summary>
  Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
    Try
      System.Diagnostics.Process.Start(sDateiPfad & "\" & sDateiName)
      Application.Exit()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Information)
    End Try
  End Sub

  Private Sub picLogo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLogo.Click
    Try
      Call System.Diagnostics.Process.Start("http://www.Bravanor.example")
    Catch ex As System.ComponentModel.Win32Exception
      ' Ohne Windows-Shell (Mono) öffnet xdg-open die URL im Browser
      Call System.Diagnostics.Process.Start("xdg-open", "http://www.Bravanor.example")
    End Try
  End Sub

  ''' <summary>
  ''' Timer counts seconds since midnight; the loop handles form messages until the count passes the
  ''' start value plus Sekunden.
  ''' </summary>
  Private Sub Warte(ByVal Sekunden As Double)
    Dim fStart As Double = DateAndTime.Timer

    While DateAndTime.Timer < fStart + Sekunden
      Application.DoEvents()
    End While
  End Sub

  ''' <summary>
  ''' Waits one second after the form appears before the start parameter is used, and clears it
  ''' whether or not the path was accepted.
  ''' </summary>
  Private Sub frmUpdater_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    If sStartParameter <> "" Then
      Warte(1.0)
      If SetExePath(sStartParameter) Then
        LookForUpdates()
      End If
      sStartParameter = ""
    End If
  End Sub

End Class
