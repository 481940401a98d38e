<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdater
  Inherits System.Windows.Forms.Form

  'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdater))
    Me.cmdDownload = New System.Windows.Forms.Button
    Me.pgrBalken = New System.Windows.Forms.ProgressBar
    Me.lblInfo = New System.Windows.Forms.Label
    Me.cboPfad = New System.Windows.Forms.ComboBox
    Me.tabUpdates = New System.Windows.Forms.TabControl
    Me.tabUpdate = New System.Windows.Forms.TabPage
    Me.picLogo = New System.Windows.Forms.PictureBox
    Me.cmdStart = New System.Windows.Forms.Button
    Me.cmdPfad = New System.Windows.Forms.Button
    Me.cmdVergleich = New System.Windows.Forms.Button
    Me.grdFiles = New System.Windows.Forms.DataGridView
    Me.Download = New System.Windows.Forms.DataGridViewCheckBoxColumn
    Me.Datei = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Change1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Change2 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.lblProgrammInfo = New System.Windows.Forms.Label
    Me.lblWebAdress = New System.Windows.Forms.Label
    Me.TabPage2 = New System.Windows.Forms.TabPage
    Me.lblLokal = New System.Windows.Forms.Label
    Me.grdLokal = New System.Windows.Forms.DataGridView
    Me.LastChange1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Datei1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Info1 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.TabPage3 = New System.Windows.Forms.TabPage
    Me.lblWeb = New System.Windows.Forms.Label
    Me.grdWeb = New System.Windows.Forms.DataGridView
    Me.LastChange2 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Datei2 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.Info2 = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.tabUpdates.SuspendLayout()
    Me.tabUpdate.SuspendLayout()
    CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grdFiles, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage2.SuspendLayout()
    CType(Me.grdLokal, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage3.SuspendLayout()
    CType(Me.grdWeb, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmdDownload
    '
    Me.cmdDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdDownload.Enabled = False
    Me.cmdDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.cmdDownload.Location = New System.Drawing.Point(441, 270)
    Me.cmdDownload.Name = "cmdDownload"
    Me.cmdDownload.Size = New System.Drawing.Size(75, 25)
    Me.cmdDownload.TabIndex = 1
    Me.cmdDownload.Text = "Download"
    Me.ToolTip1.SetToolTip(Me.cmdDownload, "Markierte Dateien herunterladen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Achtung:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Gleichnamige " & _
            "vorhandene Dateien können dabei ohne Warnung überschrieben werden!")
    Me.cmdDownload.UseVisualStyleBackColor = True
    '
    'pgrBalken
    '
    Me.pgrBalken.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.pgrBalken.Location = New System.Drawing.Point(14, 327)
    Me.pgrBalken.Name = "pgrBalken"
    Me.pgrBalken.Size = New System.Drawing.Size(502, 19)
    Me.pgrBalken.TabIndex = 2
    Me.pgrBalken.Visible = False
    '
    'lblInfo
    '
    Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.lblInfo.AutoSize = True
    Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
    Me.lblInfo.Location = New System.Drawing.Point(11, 311)
    Me.lblInfo.Name = "lblInfo"
    Me.lblInfo.Size = New System.Drawing.Size(64, 13)
    Me.lblInfo.TabIndex = 3
    Me.lblInfo.Text = "Fortschritt"
    '
    'cboPfad
    '
    Me.cboPfad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cboPfad.FormattingEnabled = True
    Me.cboPfad.Location = New System.Drawing.Point(14, 31)
    Me.cboPfad.Name = "cboPfad"
    Me.cboPfad.Size = New System.Drawing.Size(502, 21)
    Me.cboPfad.TabIndex = 4
    Me.cboPfad.Text = "C:\Dokumente und Einstellungen\Benutzer\Eigene Dateien\Eigene Programmierung\PureBasi" & _
        "c\Source\Gravity"
    '
    'tabUpdates
    '
    Me.tabUpdates.Controls.Add(Me.tabUpdate)
    Me.tabUpdates.Controls.Add(Me.TabPage2)
    Me.tabUpdates.Controls.Add(Me.TabPage3)
    Me.tabUpdates.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tabUpdates.Location = New System.Drawing.Point(0, 0)
    Me.tabUpdates.Name = "tabUpdates"
    Me.tabUpdates.SelectedIndex = 0
    Me.tabUpdates.Size = New System.Drawing.Size(540, 388)
    Me.tabUpdates.TabIndex = 6
    '
    'tabUpdate
    '
    Me.tabUpdate.Controls.Add(Me.picLogo)
    Me.tabUpdate.Controls.Add(Me.cmdStart)
    Me.tabUpdate.Controls.Add(Me.cmdPfad)
    Me.tabUpdate.Controls.Add(Me.cmdVergleich)
    Me.tabUpdate.Controls.Add(Me.grdFiles)
    Me.tabUpdate.Controls.Add(Me.pgrBalken)
    Me.tabUpdate.Controls.Add(Me.lblInfo)
    Me.tabUpdate.Controls.Add(Me.Label3)
    Me.tabUpdate.Controls.Add(Me.Label2)
    Me.tabUpdate.Controls.Add(Me.cmdDownload)
    Me.tabUpdate.Controls.Add(Me.Label1)
    Me.tabUpdate.Controls.Add(Me.lblProgrammInfo)
    Me.tabUpdate.Controls.Add(Me.lblWebAdress)
    Me.tabUpdate.Controls.Add(Me.cboPfad)
    Me.tabUpdate.Location = New System.Drawing.Point(4, 22)
    Me.tabUpdate.Name = "tabUpdate"
    Me.tabUpdate.Padding = New System.Windows.Forms.Padding(3)
    Me.tabUpdate.Size = New System.Drawing.Size(532, 362)
    Me.tabUpdate.TabIndex = 0
    Me.tabUpdate.Text = "Updater"
    Me.tabUpdate.UseVisualStyleBackColor = True
    '
    'picLogo
    '
    Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.picLogo.Cursor = System.Windows.Forms.Cursors.Hand
    Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
    Me.picLogo.Location = New System.Drawing.Point(378, 59)
    Me.picLogo.Name = "picLogo"
    Me.picLogo.Size = New System.Drawing.Size(137, 95)
    Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.picLogo.TabIndex = 15
    Me.picLogo.TabStop = False
    Me.ToolTip1.SetToolTip(Me.picLogo, "Zu Bravanor.example")
    '
    'cmdStart
    '
    Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdStart.Enabled = False
    Me.cmdStart.Location = New System.Drawing.Point(441, 192)
    Me.cmdStart.Name = "cmdStart"
    Me.cmdStart.Size = New System.Drawing.Size(74, 25)
    Me.cmdStart.TabIndex = 14
    Me.cmdStart.Text = "Starten"
    Me.ToolTip1.SetToolTip(Me.cmdStart, "Die aktuelle Anwendung starten")
    Me.cmdStart.UseVisualStyleBackColor = True
    '
    'cmdPfad
    '
    Me.cmdPfad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdPfad.Image = CType(resources.GetObject("cmdPfad.Image"), System.Drawing.Image)
    Me.cmdPfad.Location = New System.Drawing.Point(474, 0)
    Me.cmdPfad.Name = "cmdPfad"
    Me.cmdPfad.Size = New System.Drawing.Size(42, 28)
    Me.cmdPfad.TabIndex = 13
    Me.ToolTip1.SetToolTip(Me.cmdPfad, "Eine Exe-Datei auswählen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Darauf wird im Internet automatisch nach neuen Updates gesucht)")
    Me.cmdPfad.UseVisualStyleBackColor = True
    '
    'cmdVergleich
    '
    Me.cmdVergleich.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdVergleich.Location = New System.Drawing.Point(441, 232)
    Me.cmdVergleich.Name = "cmdVergleich"
    Me.cmdVergleich.Size = New System.Drawing.Size(75, 25)
    Me.cmdVergleich.TabIndex = 12
    Me.cmdVergleich.Text = "Updates?"
    Me.ToolTip1.SetToolTip(Me.cmdVergleich, "Im Internet nach Updates zur aktuellen Anwendung suchen ")
    Me.cmdVergleich.UseVisualStyleBackColor = True
    '
    'grdFiles
    '
    Me.grdFiles.AllowUserToAddRows = False
    Me.grdFiles.AllowUserToDeleteRows = False
    Me.grdFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grdFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Download, Me.Datei, Me.Change1, Me.Change2})
    Me.grdFiles.Location = New System.Drawing.Point(14, 160)
    Me.grdFiles.Name = "grdFiles"
    Me.grdFiles.RowHeadersWidth = 10
    Me.grdFiles.Size = New System.Drawing.Size(421, 135)
    Me.grdFiles.TabIndex = 11
    '
    'Download
    '
    Me.Download.HeaderText = "Download"
    Me.Download.Name = "Download"
    '
    'Datei
    '
    Me.Datei.HeaderText = "Datei"
    Me.Datei.Name = "Datei"
    Me.Datei.ReadOnly = True
    Me.Datei.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Change1
    '
    Me.Change1.HeaderText = "Lokal"
    Me.Change1.Name = "Change1"
    Me.Change1.ReadOnly = True
    Me.Change1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Change2
    '
    Me.Change2.HeaderText = "Web"
    Me.Change2.Name = "Change2"
    Me.Change2.ReadOnly = True
    Me.Change2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(11, 112)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(78, 13)
    Me.Label3.TabIndex = 10
    Me.Label3.Text = "Programm-Info:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(11, 68)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(76, 13)
    Me.Label2.TabIndex = 9
    Me.Label2.Text = "Internetordner:"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(11, 15)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(80, 13)
    Me.Label1.TabIndex = 8
    Me.Label1.Text = "Lokaler Ordner:"
    '
    'lblProgrammInfo
    '
    Me.lblProgrammInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblProgrammInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblProgrammInfo.ForeColor = System.Drawing.Color.Navy
    Me.lblProgrammInfo.Location = New System.Drawing.Point(11, 125)
    Me.lblProgrammInfo.Name = "lblProgrammInfo"
    Me.lblProgrammInfo.Size = New System.Drawing.Size(362, 18)
    Me.lblProgrammInfo.TabIndex = 7
    '
    'lblWebAdress
    '
    Me.lblWebAdress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblWebAdress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.lblWebAdress.ForeColor = System.Drawing.Color.Navy
    Me.lblWebAdress.Location = New System.Drawing.Point(11, 81)
    Me.lblWebAdress.Name = "lblWebAdress"
    Me.lblWebAdress.Size = New System.Drawing.Size(362, 18)
    Me.lblWebAdress.TabIndex = 6
    '
    'TabPage2
    '
    Me.TabPage2.Controls.Add(Me.lblLokal)
    Me.TabPage2.Controls.Add(Me.grdLokal)
    Me.TabPage2.Location = New System.Drawing.Point(4, 22)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage2.Size = New System.Drawing.Size(532, 362)
    Me.TabPage2.TabIndex = 1
    Me.TabPage2.Text = "Lokal"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'lblLokal
    '
    Me.lblLokal.AutoSize = True
    Me.lblLokal.Location = New System.Drawing.Point(3, 3)
    Me.lblLokal.Name = "lblLokal"
    Me.lblLokal.Size = New System.Drawing.Size(33, 13)
    Me.lblLokal.TabIndex = 1
    Me.lblLokal.Text = "Lokal"
    '
    'grdLokal
    '
    Me.grdLokal.AllowUserToAddRows = False
    Me.grdLokal.AllowUserToDeleteRows = False
    Me.grdLokal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grdLokal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdLokal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LastChange1, Me.Datei1, Me.Info1})
    Me.grdLokal.Location = New System.Drawing.Point(0, 19)
    Me.grdLokal.Name = "grdLokal"
    Me.grdLokal.ReadOnly = True
    Me.grdLokal.Size = New System.Drawing.Size(526, 339)
    Me.grdLokal.TabIndex = 0
    '
    'LastChange1
    '
    Me.LastChange1.HeaderText = "Datum"
    Me.LastChange1.Name = "LastChange1"
    Me.LastChange1.ReadOnly = True
    '
    'Datei1
    '
    Me.Datei1.HeaderText = "Datei"
    Me.Datei1.Name = "Datei1"
    Me.Datei1.ReadOnly = True
    '
    'Info1
    '
    Me.Info1.HeaderText = "Info"
    Me.Info1.Name = "Info1"
    Me.Info1.ReadOnly = True
    '
    'TabPage3
    '
    Me.TabPage3.Controls.Add(Me.lblWeb)
    Me.TabPage3.Controls.Add(Me.grdWeb)
    Me.TabPage3.Location = New System.Drawing.Point(4, 22)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage3.Size = New System.Drawing.Size(532, 362)
    Me.TabPage3.TabIndex = 2
    Me.TabPage3.Text = "Internet"
    Me.TabPage3.UseVisualStyleBackColor = True
    '
    'lblWeb
    '
    Me.lblWeb.AutoSize = True
    Me.lblWeb.Location = New System.Drawing.Point(3, 3)
    Me.lblWeb.Name = "lblWeb"
    Me.lblWeb.Size = New System.Drawing.Size(30, 13)
    Me.lblWeb.TabIndex = 2
    Me.lblWeb.Text = "Web"
    '
    'grdWeb
    '
    Me.grdWeb.AllowUserToAddRows = False
    Me.grdWeb.AllowUserToDeleteRows = False
    Me.grdWeb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grdWeb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdWeb.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LastChange2, Me.Datei2, Me.Info2})
    Me.grdWeb.Location = New System.Drawing.Point(0, 19)
    Me.grdWeb.Name = "grdWeb"
    Me.grdWeb.ReadOnly = True
    Me.grdWeb.Size = New System.Drawing.Size(526, 340)
    Me.grdWeb.TabIndex = 1
    '
    'LastChange2
    '
    Me.LastChange2.HeaderText = "Datum"
    Me.LastChange2.Name = "LastChange2"
    Me.LastChange2.ReadOnly = True
    '
    'Datei2
    '
    Me.Datei2.HeaderText = "Datei"
    Me.Datei2.Name = "Datei2"
    Me.Datei2.ReadOnly = True
    '
    'Info2
    '
    Me.Info2.HeaderText = "Info"
    Me.Info2.Name = "Info2"
    Me.Info2.ReadOnly = True
    '
    'dlgOpenFile
    '
    Me.dlgOpenFile.FileName = "OpenFileDialog1"
    '
    'frmUpdater
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(540, 388)
    Me.Controls.Add(Me.tabUpdates)
    Me.Name = "frmUpdater"
    Me.Text = "Bravanor - Updater"
    Me.tabUpdates.ResumeLayout(False)
    Me.tabUpdate.ResumeLayout(False)
    Me.tabUpdate.PerformLayout()
    CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grdFiles, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage2.ResumeLayout(False)
    Me.TabPage2.PerformLayout()
    CType(Me.grdLokal, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage3.ResumeLayout(False)
    Me.TabPage3.PerformLayout()
    CType(Me.grdWeb, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cmdDownload As System.Windows.Forms.Button
  Friend WithEvents pgrBalken As System.Windows.Forms.ProgressBar
  Friend WithEvents lblInfo As System.Windows.Forms.Label
  Friend WithEvents cboPfad As System.Windows.Forms.ComboBox
  Friend WithEvents tabUpdates As System.Windows.Forms.TabControl
  Friend WithEvents tabUpdate As System.Windows.Forms.TabPage
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents lblProgrammInfo As System.Windows.Forms.Label
  Friend WithEvents lblWebAdress As System.Windows.Forms.Label
  Friend WithEvents grdFiles As System.Windows.Forms.DataGridView
  Friend WithEvents grdLokal As System.Windows.Forms.DataGridView
  Friend WithEvents LastChange1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Datei1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Info1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents grdWeb As System.Windows.Forms.DataGridView
  Friend WithEvents LastChange2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Datei2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Info2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents cmdVergleich As System.Windows.Forms.Button
  Friend WithEvents lblLokal As System.Windows.Forms.Label
  Friend WithEvents lblWeb As System.Windows.Forms.Label
  Friend WithEvents Download As System.Windows.Forms.DataGridViewCheckBoxColumn
  Friend WithEvents Datei As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Change1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Change2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents cmdPfad As System.Windows.Forms.Button
  Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
  Friend WithEvents cmdStart As System.Windows.Forms.Button
  Friend WithEvents picLogo As System.Windows.Forms.PictureBox
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
