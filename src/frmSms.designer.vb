<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSms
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.mBtnSchliessen = New System.Windows.Forms.Button
        Me.mBtnSenden = New System.Windows.Forms.Button
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.mLvRecipients = New System.Windows.Forms.ListView
        Me.mGrpOption = New System.Windows.Forms.GroupBox
        Me.mCbSmstyp = New System.Windows.Forms.ComboBox
        Me.mLblSmsTyp = New System.Windows.Forms.Label
        Me.mDtpShedulerTime = New System.Windows.Forms.DateTimePicker
        Me.mDtpShedulerDate = New System.Windows.Forms.DateTimePicker
        Me.mLblSheduler = New System.Windows.Forms.Label
        Me.mLblAnzahlZeichen = New System.Windows.Forms.Label
        Me.mTxtMessagebox = New System.Windows.Forms.TextBox
        Me.mLblMessage = New System.Windows.Forms.Label
        Me.mLblAbsender = New System.Windows.Forms.Label
        Me.mCbAbsender = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.mBtnHinzufuegen = New System.Windows.Forms.Button
        Me.mBtnBearbeiten = New System.Windows.Forms.Button
        Me.mBtnEntfernen = New System.Windows.Forms.Button
        Me.mBtnSave = New System.Windows.Forms.Button
        Me.mBtnOeffnen = New System.Windows.Forms.Button
        Me.mLblGuthaben = New System.Windows.Forms.Label
        Me.mLblReportInfo = New System.Windows.Forms.Label
        Me.mSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.mOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.mGrpOption.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(821, 377)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnSchliessen, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnSenden, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(533, 331)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(275, 33)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'mBtnSchliessen
        '
        Me.mBtnSchliessen.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnSchliessen.Location = New System.Drawing.Point(143, 3)
        Me.mBtnSchliessen.Name = "mBtnSchliessen"
        Me.mBtnSchliessen.Size = New System.Drawing.Size(129, 29)
        Me.mBtnSchliessen.TabIndex = 0
        Me.mBtnSchliessen.Text = "Schliessen_"
        Me.mBtnSchliessen.UseVisualStyleBackColor = True
        '
        'mBtnSenden
        '
        Me.mBtnSenden.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnSenden.Location = New System.Drawing.Point(24, 3)
        Me.mBtnSenden.Name = "mBtnSenden"
        Me.mBtnSenden.Size = New System.Drawing.Size(110, 29)
        Me.mBtnSenden.TabIndex = 1
        Me.mBtnSenden.Text = "Senden_"
        Me.mBtnSenden.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 190.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.mLvRecipients, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.mGrpOption, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.mLblReportInfo, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(13, 13)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 241.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(795, 312)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'mLvRecipients
        '
        Me.mLvRecipients.Dock = System.Windows.Forms.DockStyle.Top
        Me.mLvRecipients.FullRowSelect = True
        Me.mLvRecipients.Location = New System.Drawing.Point(300, 23)
        Me.mLvRecipients.Name = "mLvRecipients"
        Me.mLvRecipients.Size = New System.Drawing.Size(291, 207)
        Me.mLvRecipients.TabIndex = 0
        Me.mLvRecipients.UseCompatibleStateImageBehavior = False
        Me.mLvRecipients.View = System.Windows.Forms.View.Details
        '
        'mGrpOption
        '
        Me.mGrpOption.Controls.Add(Me.mCbSmstyp)
        Me.mGrpOption.Controls.Add(Me.mLblSmsTyp)
        Me.mGrpOption.Controls.Add(Me.mDtpShedulerTime)
        Me.mGrpOption.Controls.Add(Me.mDtpShedulerDate)
        Me.mGrpOption.Controls.Add(Me.mLblSheduler)
        Me.mGrpOption.Controls.Add(Me.mLblAnzahlZeichen)
        Me.mGrpOption.Controls.Add(Me.mTxtMessagebox)
        Me.mGrpOption.Controls.Add(Me.mLblMessage)
        Me.mGrpOption.Controls.Add(Me.mLblAbsender)
        Me.mGrpOption.Controls.Add(Me.mCbAbsender)
        Me.mGrpOption.Dock = System.Windows.Forms.DockStyle.Top
        Me.mGrpOption.Location = New System.Drawing.Point(3, 23)
        Me.mGrpOption.Name = "mGrpOption"
        Me.mGrpOption.Size = New System.Drawing.Size(291, 228)
        Me.mGrpOption.TabIndex = 1
        Me.mGrpOption.TabStop = False
        '
        'mCbSmstyp
        '
        Me.mCbSmstyp.FormattingEnabled = True
        Me.mCbSmstyp.Location = New System.Drawing.Point(103, 50)
        Me.mCbSmstyp.Name = "mCbSmstyp"
        Me.mCbSmstyp.Size = New System.Drawing.Size(180, 21)
        Me.mCbSmstyp.TabIndex = 9
        '
        'mLblSmsTyp
        '
        Me.mLblSmsTyp.AutoSize = True
        Me.mLblSmsTyp.Location = New System.Drawing.Point(19, 53)
        Me.mLblSmsTyp.Name = "mLblSmsTyp"
        Me.mLblSmsTyp.Size = New System.Drawing.Size(51, 13)
        Me.mLblSmsTyp.TabIndex = 8
        Me.mLblSmsTyp.Text = "SmsTyp_"
        '
        'mDtpShedulerTime
        '
        Me.mDtpShedulerTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.mDtpShedulerTime.Location = New System.Drawing.Point(199, 86)
        Me.mDtpShedulerTime.Name = "mDtpShedulerTime"
        Me.mDtpShedulerTime.ShowUpDown = True
        Me.mDtpShedulerTime.Size = New System.Drawing.Size(84, 20)
        Me.mDtpShedulerTime.TabIndex = 7
        '
        'mDtpShedulerDate
        '
        Me.mDtpShedulerDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mDtpShedulerDate.Location = New System.Drawing.Point(103, 85)
        Me.mDtpShedulerDate.Name = "mDtpShedulerDate"
        Me.mDtpShedulerDate.Size = New System.Drawing.Size(90, 20)
        Me.mDtpShedulerDate.TabIndex = 6
        '
        'mLblSheduler
        '
        Me.mLblSheduler.AutoSize = True
        Me.mLblSheduler.Location = New System.Drawing.Point(16, 86)
        Me.mLblSheduler.Name = "mLblSheduler"
        Me.mLblSheduler.Size = New System.Drawing.Size(72, 13)
        Me.mLblSheduler.TabIndex = 5
        Me.mLblSheduler.Text = "Sendetermin_"
        '
        'mLblAnzahlZeichen
        '
        Me.mLblAnzahlZeichen.AutoSize = True
        Me.mLblAnzahlZeichen.Location = New System.Drawing.Point(19, 203)
        Me.mLblAnzahlZeichen.Name = "mLblAnzahlZeichen"
        Me.mLblAnzahlZeichen.Size = New System.Drawing.Size(129, 13)
        Me.mLblAnzahlZeichen.TabIndex = 4
        Me.mLblAnzahlZeichen.Text = "x Zeichen noch verfügbar"
        '
        'mTxtMessagebox
        '
        Me.mTxtMessagebox.Location = New System.Drawing.Point(19, 133)
        Me.mTxtMessagebox.Multiline = True
        Me.mTxtMessagebox.Name = "mTxtMessagebox"
        Me.mTxtMessagebox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.mTxtMessagebox.Size = New System.Drawing.Size(264, 63)
        Me.mTxtMessagebox.TabIndex = 3
        '
        'mLblMessage
        '
        Me.mLblMessage.AutoSize = True
        Me.mLblMessage.Location = New System.Drawing.Point(16, 117)
        Me.mLblMessage.Name = "mLblMessage"
        Me.mLblMessage.Size = New System.Drawing.Size(59, 13)
        Me.mLblMessage.TabIndex = 2
        Me.mLblMessage.Text = "Nachricht_"
        '
        'mLblAbsender
        '
        Me.mLblAbsender.AutoSize = True
        Me.mLblAbsender.Location = New System.Drawing.Point(16, 26)
        Me.mLblAbsender.Name = "mLblAbsender"
        Me.mLblAbsender.Size = New System.Drawing.Size(58, 13)
        Me.mLblAbsender.TabIndex = 1
        Me.mLblAbsender.Text = "Absender_"
        '
        'mCbAbsender
        '
        Me.mCbAbsender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mCbAbsender.FormattingEnabled = True
        Me.mCbAbsender.Location = New System.Drawing.Point(103, 19)
        Me.mCbAbsender.Name = "mCbAbsender"
        Me.mCbAbsender.Size = New System.Drawing.Size(180, 21)
        Me.mCbAbsender.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnHinzufuegen, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnBearbeiten, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnEntfernen, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnSave, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.mBtnOeffnen, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.mLblGuthaben, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(608, 23)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(184, 216)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'mBtnHinzufuegen
        '
        Me.mBtnHinzufuegen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnHinzufuegen.Location = New System.Drawing.Point(3, 38)
        Me.mBtnHinzufuegen.Name = "mBtnHinzufuegen"
        Me.mBtnHinzufuegen.Size = New System.Drawing.Size(178, 29)
        Me.mBtnHinzufuegen.TabIndex = 0
        Me.mBtnHinzufuegen.Text = "Hinzufügen_"
        Me.mBtnHinzufuegen.UseVisualStyleBackColor = True
        '
        'mBtnBearbeiten
        '
        Me.mBtnBearbeiten.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnBearbeiten.Location = New System.Drawing.Point(3, 73)
        Me.mBtnBearbeiten.Name = "mBtnBearbeiten"
        Me.mBtnBearbeiten.Size = New System.Drawing.Size(178, 29)
        Me.mBtnBearbeiten.TabIndex = 1
        Me.mBtnBearbeiten.Text = "Ändern_"
        Me.mBtnBearbeiten.UseVisualStyleBackColor = True
        '
        'mBtnEntfernen
        '
        Me.mBtnEntfernen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnEntfernen.Location = New System.Drawing.Point(3, 108)
        Me.mBtnEntfernen.Name = "mBtnEntfernen"
        Me.mBtnEntfernen.Size = New System.Drawing.Size(178, 29)
        Me.mBtnEntfernen.TabIndex = 2
        Me.mBtnEntfernen.Text = "Entfernen_"
        Me.mBtnEntfernen.UseVisualStyleBackColor = True
        '
        'mBtnSave
        '
        Me.mBtnSave.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnSave.Location = New System.Drawing.Point(3, 178)
        Me.mBtnSave.Name = "mBtnSave"
        Me.mBtnSave.Size = New System.Drawing.Size(178, 29)
        Me.mBtnSave.TabIndex = 3
        Me.mBtnSave.Text = "Speichern_"
        Me.mBtnSave.UseVisualStyleBackColor = True
        '
        'mBtnOeffnen
        '
        Me.mBtnOeffnen.Dock = System.Windows.Forms.DockStyle.Top
        Me.mBtnOeffnen.Location = New System.Drawing.Point(3, 143)
        Me.mBtnOeffnen.Name = "mBtnOeffnen"
        Me.mBtnOeffnen.Size = New System.Drawing.Size(178, 29)
        Me.mBtnOeffnen.TabIndex = 4
        Me.mBtnOeffnen.Text = "Öffnen_"
        Me.mBtnOeffnen.UseVisualStyleBackColor = True
        '
        'mLblGuthaben
        '
        Me.mLblGuthaben.AutoSize = True
        Me.mLblGuthaben.Dock = System.Windows.Forms.DockStyle.Top
        Me.mLblGuthaben.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mLblGuthaben.Location = New System.Drawing.Point(3, 0)
        Me.mLblGuthaben.Name = "mLblGuthaben"
        Me.mLblGuthaben.Size = New System.Drawing.Size(178, 13)
        Me.mLblGuthaben.TabIndex = 5
        Me.mLblGuthaben.Text = "Aktuelles Guthaben:_"
        Me.mLblGuthaben.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mLblReportInfo
        '
        Me.mLblReportInfo.AutoSize = True
        Me.mLblReportInfo.Dock = System.Windows.Forms.DockStyle.Right
        Me.mLblReportInfo.Location = New System.Drawing.Point(528, 0)
        Me.mLblReportInfo.Name = "mLblReportInfo"
        Me.mLblReportInfo.Size = New System.Drawing.Size(63, 20)
        Me.mLblReportInfo.TabIndex = 3
        Me.mLblReportInfo.Text = "ReportInfo_"
        '
        'frmSms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 377)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmSms"
        Me.Text = "frmSms"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.mGrpOption.ResumeLayout(False)
        Me.mGrpOption.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents mBtnSenden As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mLvRecipients As System.Windows.Forms.ListView
    Friend WithEvents mGrpOption As System.Windows.Forms.GroupBox
    Friend WithEvents mLblAbsender As System.Windows.Forms.Label
    Friend WithEvents mCbAbsender As System.Windows.Forms.ComboBox
    Friend WithEvents mLblAnzahlZeichen As System.Windows.Forms.Label
    Friend WithEvents mTxtMessagebox As System.Windows.Forms.TextBox
    Friend WithEvents mLblMessage As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents mBtnBearbeiten As System.Windows.Forms.Button
    Friend WithEvents mBtnEntfernen As System.Windows.Forms.Button
    Friend WithEvents mBtnSave As System.Windows.Forms.Button
    Friend WithEvents mLblReportInfo As System.Windows.Forms.Label
    Friend WithEvents mSaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents mBtnOeffnen As System.Windows.Forms.Button
    Friend WithEvents mOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mLblSheduler As System.Windows.Forms.Label
    Friend WithEvents mDtpShedulerDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents mDtpShedulerTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents mLblSmsTyp As System.Windows.Forms.Label
    Friend WithEvents mCbSmstyp As System.Windows.Forms.ComboBox
    Friend WithEvents mLblGuthaben As System.Windows.Forms.Label
End Class
