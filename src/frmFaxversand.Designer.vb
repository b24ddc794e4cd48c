<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFaxversand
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.mLblFileReportInfo = New System.Windows.Forms.Label()
        Me.mProgressBar = New System.Windows.Forms.ProgressBar()
        Me.mlblGesamtVersandkosten = New System.Windows.Forms.Label()
        Me.mListFiles = New System.Windows.Forms.ListView()
        Me.mCmbAbbrechen = New System.Windows.Forms.Button()
        Me.mCmbStartSendProcess = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.mBtnExportieren = New System.Windows.Forms.Button()
        Me.mCmbOpenFile = New System.Windows.Forms.Button()
        Me.mCmbSerialPrintPreparer = New System.Windows.Forms.Button()
        Me.mBtnEntfernen = New System.Windows.Forms.Button()
        Me.mBtnOeffnen = New System.Windows.Forms.Button()
        Me.mBtnSave = New System.Windows.Forms.Button()
        Me.mLblGuthaben = New System.Windows.Forms.Label()
        Me.mCbListViewStyle = New System.Windows.Forms.ComboBox()
        Me.mOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.mSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 190.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.mLblFileReportInfo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.mProgressBar, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.mlblGesamtVersandkosten, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.mListFiles, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.mCmbAbbrechen, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.mCmbStartSendProcess, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.mCbListViewStyle, 3, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 261.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(940, 553)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'mLblFileReportInfo
        '
        Me.mLblFileReportInfo.AutoSize = True
        Me.mLblFileReportInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mLblFileReportInfo.Location = New System.Drawing.Point(23, 27)
        Me.mLblFileReportInfo.Name = "mLblFileReportInfo"
        Me.mLblFileReportInfo.Size = New System.Drawing.Size(347, 13)
        Me.mLblFileReportInfo.TabIndex = 4
        Me.mLblFileReportInfo.Text = "Label1"
        '
        'mProgressBar
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.mProgressBar, 2)
        Me.mProgressBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.mProgressBar.Location = New System.Drawing.Point(23, 500)
        Me.mProgressBar.Name = "mProgressBar"
        Me.mProgressBar.Size = New System.Drawing.Size(700, 23)
        Me.mProgressBar.TabIndex = 0
        '
        'mlblGesamtVersandkosten
        '
        Me.mlblGesamtVersandkosten.AutoSize = True
        Me.mlblGesamtVersandkosten.Dock = System.Windows.Forms.DockStyle.Right
        Me.mlblGesamtVersandkosten.Location = New System.Drawing.Point(684, 20)
        Me.mlblGesamtVersandkosten.Name = "mlblGesamtVersandkosten"
        Me.mlblGesamtVersandkosten.Size = New System.Drawing.Size(39, 20)
        Me.mlblGesamtVersandkosten.TabIndex = 5
        Me.mlblGesamtVersandkosten.Text = "Label1"
        '
        'mListFiles
        '
        Me.mListFiles.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.mListFiles, 2)
        Me.mListFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mListFiles.FullRowSelect = True
        Me.mListFiles.Location = New System.Drawing.Point(23, 43)
        Me.mListFiles.Name = "mListFiles"
        Me.TableLayoutPanel1.SetRowSpan(Me.mListFiles, 3)
        Me.mListFiles.Size = New System.Drawing.Size(700, 451)
        Me.mListFiles.TabIndex = 0
        Me.mListFiles.TabStop = False
        Me.mListFiles.UseCompatibleStateImageBehavior = False
        Me.mListFiles.View = System.Windows.Forms.View.Details
        '
        'mCmbAbbrechen
        '
        Me.mCmbAbbrechen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mCmbAbbrechen.Location = New System.Drawing.Point(729, 500)
        Me.mCmbAbbrechen.Name = "mCmbAbbrechen"
        Me.mCmbAbbrechen.Size = New System.Drawing.Size(184, 30)
        Me.mCmbAbbrechen.TabIndex = 3
        Me.mCmbAbbrechen.Text = "Abbrechen_"
        Me.mCmbAbbrechen.UseVisualStyleBackColor = True
        '
        'mCmbStartSendProcess
        '
        Me.mCmbStartSendProcess.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mCmbStartSendProcess.Location = New System.Drawing.Point(729, 465)
        Me.mCmbStartSendProcess.Name = "mCmbStartSendProcess"
        Me.mCmbStartSendProcess.Size = New System.Drawing.Size(184, 29)
        Me.mCmbStartSendProcess.TabIndex = 2
        Me.mCmbStartSendProcess.Text = "Sendeprozess starten_"
        Me.mCmbStartSendProcess.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnExportieren, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.mCmbOpenFile, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.mCmbSerialPrintPreparer, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnEntfernen, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnOeffnen, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnSave, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.mLblGuthaben, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(729, 43)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(184, 255)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'mBtnExportieren
        '
        Me.mBtnExportieren.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnExportieren.Location = New System.Drawing.Point(3, 108)
        Me.mBtnExportieren.Name = "mBtnExportieren"
        Me.mBtnExportieren.Size = New System.Drawing.Size(178, 29)
        Me.mBtnExportieren.TabIndex = 8
        Me.mBtnExportieren.Text = "Exportieren_"
        Me.mBtnExportieren.UseVisualStyleBackColor = True
        '
        'mCmbOpenFile
        '
        Me.mCmbOpenFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.mCmbOpenFile.Location = New System.Drawing.Point(3, 38)
        Me.mCmbOpenFile.Name = "mCmbOpenFile"
        Me.mCmbOpenFile.Size = New System.Drawing.Size(178, 29)
        Me.mCmbOpenFile.TabIndex = 2
        Me.mCmbOpenFile.Text = "PDF hinzufügen_"
        Me.mCmbOpenFile.UseVisualStyleBackColor = True
        '
        'mCmbSerialPrintPreparer
        '
        Me.mCmbSerialPrintPreparer.Dock = System.Windows.Forms.DockStyle.Top
        Me.mCmbSerialPrintPreparer.Location = New System.Drawing.Point(3, 73)
        Me.mCmbSerialPrintPreparer.Name = "mCmbSerialPrintPreparer"
        Me.mCmbSerialPrintPreparer.Size = New System.Drawing.Size(178, 29)
        Me.mCmbSerialPrintPreparer.TabIndex = 3
        Me.mCmbSerialPrintPreparer.Text = "Serien-PDF aus Word_"
        Me.mCmbSerialPrintPreparer.UseVisualStyleBackColor = True
        '
        'mBtnEntfernen
        '
        Me.mBtnEntfernen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnEntfernen.Location = New System.Drawing.Point(3, 143)
        Me.mBtnEntfernen.Name = "mBtnEntfernen"
        Me.mBtnEntfernen.Size = New System.Drawing.Size(178, 29)
        Me.mBtnEntfernen.TabIndex = 9
        Me.mBtnEntfernen.Text = "Entfernen_"
        Me.mBtnEntfernen.UseVisualStyleBackColor = True
        '
        'mBtnOeffnen
        '
        Me.mBtnOeffnen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnOeffnen.Location = New System.Drawing.Point(3, 178)
        Me.mBtnOeffnen.Name = "mBtnOeffnen"
        Me.mBtnOeffnen.Size = New System.Drawing.Size(178, 29)
        Me.mBtnOeffnen.TabIndex = 10
        Me.mBtnOeffnen.Text = "Öffnen_"
        Me.mBtnOeffnen.UseVisualStyleBackColor = True
        '
        'mBtnSave
        '
        Me.mBtnSave.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnSave.Location = New System.Drawing.Point(3, 213)
        Me.mBtnSave.Name = "mBtnSave"
        Me.mBtnSave.Size = New System.Drawing.Size(178, 29)
        Me.mBtnSave.TabIndex = 11
        Me.mBtnSave.Text = "Speichern_"
        Me.mBtnSave.UseVisualStyleBackColor = True
        '
        'mLblGuthaben
        '
        Me.mLblGuthaben.AutoSize = True
        Me.mLblGuthaben.Dock = System.Windows.Forms.DockStyle.Top
        Me.mLblGuthaben.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mLblGuthaben.Location = New System.Drawing.Point(3, 0)
        Me.mLblGuthaben.Name = "mLblGuthaben"
        Me.mLblGuthaben.Size = New System.Drawing.Size(178, 13)
        Me.mLblGuthaben.TabIndex = 12
        Me.mLblGuthaben.Text = "Aktuelles Guthaben_"
        Me.mLblGuthaben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mCbListViewStyle
        '
        Me.mCbListViewStyle.FormattingEnabled = True
        Me.mCbListViewStyle.Location = New System.Drawing.Point(729, 536)
        Me.mCbListViewStyle.Name = "mCbListViewStyle"
        Me.mCbListViewStyle.Size = New System.Drawing.Size(121, 21)
        Me.mCbListViewStyle.TabIndex = 7
        Me.mCbListViewStyle.Visible = False
        '
        'mOpenFileDialog
        '
        Me.mOpenFileDialog.FileName = "mOpenFileDialog"
        '
        'frmFaxversand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 553)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmFaxversand"
        Me.Text = "frmFaxversand"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mLblFileReportInfo As System.Windows.Forms.Label
    Friend WithEvents mProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents mlblGesamtVersandkosten As System.Windows.Forms.Label
    Friend WithEvents mListFiles As System.Windows.Forms.ListView
    Friend WithEvents mCmbAbbrechen As System.Windows.Forms.Button
    Friend WithEvents mCmbStartSendProcess As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnExportieren As System.Windows.Forms.Button
    Friend WithEvents mCmbOpenFile As System.Windows.Forms.Button
    Friend WithEvents mCmbSerialPrintPreparer As System.Windows.Forms.Button
    Friend WithEvents mBtnEntfernen As System.Windows.Forms.Button
    Friend WithEvents mBtnOeffnen As System.Windows.Forms.Button
    Friend WithEvents mBtnSave As System.Windows.Forms.Button
    Friend WithEvents mLblGuthaben As System.Windows.Forms.Label
    Friend WithEvents mCbListViewStyle As System.Windows.Forms.ComboBox
    Friend WithEvents mOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mSaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
