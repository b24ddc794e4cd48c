<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuftragsHistorie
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
        Me.mBtnAktualisieren = New System.Windows.Forms.Button
        Me.mBtnSchliessen = New System.Windows.Forms.Button
        Me.mBtnExportieren = New System.Windows.Forms.Button
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.mDlvwAuftragshistorie = New System.Windows.Forms.ListView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.mDtpBis = New System.Windows.Forms.DateTimePicker
        Me.mDtpVon = New System.Windows.Forms.DateTimePicker
        Me.mCbOnlyGuthabenverbrauch = New System.Windows.Forms.CheckBox
        Me.mCkOnlyGuthaben = New System.Windows.Forms.CheckBox
        Me.mLblInfo = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(810, 478)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnAktualisieren, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnSchliessen, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnExportieren, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(328, 419)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(459, 41)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'mBtnAktualisieren
        '
        Me.mBtnAktualisieren.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnAktualisieren.Location = New System.Drawing.Point(187, 3)
        Me.mBtnAktualisieren.Name = "mBtnAktualisieren"
        Me.mBtnAktualisieren.Size = New System.Drawing.Size(116, 35)
        Me.mBtnAktualisieren.TabIndex = 0
        Me.mBtnAktualisieren.Text = "Aktualisieren"
        Me.mBtnAktualisieren.UseVisualStyleBackColor = True
        '
        'mBtnSchliessen
        '
        Me.mBtnSchliessen.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnSchliessen.Location = New System.Drawing.Point(343, 3)
        Me.mBtnSchliessen.Name = "mBtnSchliessen"
        Me.mBtnSchliessen.Size = New System.Drawing.Size(113, 35)
        Me.mBtnSchliessen.TabIndex = 1
        Me.mBtnSchliessen.Text = "Schliessen"
        Me.mBtnSchliessen.UseVisualStyleBackColor = True
        '
        'mBtnExportieren
        '
        Me.mBtnExportieren.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnExportieren.Location = New System.Drawing.Point(22, 3)
        Me.mBtnExportieren.Name = "mBtnExportieren"
        Me.mBtnExportieren.Size = New System.Drawing.Size(128, 35)
        Me.mBtnExportieren.TabIndex = 2
        Me.mBtnExportieren.Text = "Exportieren_"
        Me.mBtnExportieren.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.mDlvwAuftragshistorie, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox1, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.mLblInfo, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(23, 23)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(764, 390)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'mDlvwAuftragshistorie
        '
        Me.mDlvwAuftragshistorie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mDlvwAuftragshistorie.FullRowSelect = True
        Me.mDlvwAuftragshistorie.Location = New System.Drawing.Point(3, 103)
        Me.mDlvwAuftragshistorie.Name = "mDlvwAuftragshistorie"
        Me.mDlvwAuftragshistorie.Size = New System.Drawing.Size(598, 284)
        Me.mDlvwAuftragshistorie.TabIndex = 0
        Me.mDlvwAuftragshistorie.UseCompatibleStateImageBehavior = False
        Me.mDlvwAuftragshistorie.View = System.Windows.Forms.View.Details
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.mDtpBis)
        Me.GroupBox1.Controls.Add(Me.mDtpVon)
        Me.GroupBox1.Controls.Add(Me.mCbOnlyGuthabenverbrauch)
        Me.GroupBox1.Controls.Add(Me.mCkOnlyGuthaben)
        Me.GroupBox1.Location = New System.Drawing.Point(617, 103)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(144, 213)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'mDtpBis
        '
        Me.mDtpBis.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.mDtpBis.Location = New System.Drawing.Point(7, 47)
        Me.mDtpBis.Name = "mDtpBis"
        Me.mDtpBis.Size = New System.Drawing.Size(131, 20)
        Me.mDtpBis.TabIndex = 3
        '
        'mDtpVon
        '
        Me.mDtpVon.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.mDtpVon.Location = New System.Drawing.Point(7, 20)
        Me.mDtpVon.Name = "mDtpVon"
        Me.mDtpVon.Size = New System.Drawing.Size(131, 20)
        Me.mDtpVon.TabIndex = 2
        '
        'mCbOnlyGuthabenverbrauch
        '
        Me.mCbOnlyGuthabenverbrauch.AutoSize = True
        Me.mCbOnlyGuthabenverbrauch.Location = New System.Drawing.Point(7, 101)
        Me.mCbOnlyGuthabenverbrauch.Name = "mCbOnlyGuthabenverbrauch"
        Me.mCbOnlyGuthabenverbrauch.Size = New System.Drawing.Size(142, 17)
        Me.mCbOnlyGuthabenverbrauch.TabIndex = 1
        Me.mCbOnlyGuthabenverbrauch.Text = "OnlyGuthabenverbrauch"
        Me.mCbOnlyGuthabenverbrauch.UseVisualStyleBackColor = True
        '
        'mCkOnlyGuthaben
        '
        Me.mCkOnlyGuthaben.AutoSize = True
        Me.mCkOnlyGuthaben.Location = New System.Drawing.Point(7, 77)
        Me.mCkOnlyGuthaben.Name = "mCkOnlyGuthaben"
        Me.mCkOnlyGuthaben.Size = New System.Drawing.Size(94, 17)
        Me.mCkOnlyGuthaben.TabIndex = 0
        Me.mCkOnlyGuthaben.Text = "OnlyGuthaben"
        Me.mCkOnlyGuthaben.UseVisualStyleBackColor = True
        '
        'mLblInfo
        '
        Me.mLblInfo.Location = New System.Drawing.Point(3, 20)
        Me.mLblInfo.Name = "mLblInfo"
        Me.TableLayoutPanel3.SetRowSpan(Me.mLblInfo, 3)
        Me.mLblInfo.Size = New System.Drawing.Size(598, 60)
        Me.mLblInfo.TabIndex = 2
        Me.mLblInfo.Text = "mLblInfo"
        '
        'frmAuftragsHistorie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 478)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmAuftragsHistorie"
        Me.Text = "frmAuftragsHistorie"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnAktualisieren As System.Windows.Forms.Button
    Friend WithEvents mBtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents mBtnExportieren As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mDlvwAuftragshistorie As System.Windows.Forms.ListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mDtpBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents mDtpVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents mCbOnlyGuthabenverbrauch As System.Windows.Forms.CheckBox
    Friend WithEvents mCkOnlyGuthaben As System.Windows.Forms.CheckBox
    Friend WithEvents mLblInfo As System.Windows.Forms.Label
End Class
