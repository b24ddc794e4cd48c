<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.mBtnExportieren = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.mLblSmallInfo = New System.Windows.Forms.Label
        Me.mLblExportierenInsFormat = New System.Windows.Forms.Label
        Me.mcbExportFormat = New System.Windows.Forms.ComboBox
        Me.mSaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(432, 204)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnSchliessen, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnExportieren, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(132, 158)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(287, 33)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'mBtnSchliessen
        '
        Me.mBtnSchliessen.Location = New System.Drawing.Point(146, 3)
        Me.mBtnSchliessen.Name = "mBtnSchliessen"
        Me.mBtnSchliessen.Size = New System.Drawing.Size(122, 23)
        Me.mBtnSchliessen.TabIndex = 0
        Me.mBtnSchliessen.Text = "Schliessen_"
        Me.mBtnSchliessen.UseVisualStyleBackColor = True
        '
        'mBtnExportieren
        '
        Me.mBtnExportieren.Location = New System.Drawing.Point(3, 3)
        Me.mBtnExportieren.Name = "mBtnExportieren"
        Me.mBtnExportieren.Size = New System.Drawing.Size(121, 23)
        Me.mBtnExportieren.TabIndex = 1
        Me.mBtnExportieren.Text = "Exportieren_"
        Me.mBtnExportieren.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.mLblSmallInfo)
        Me.GroupBox1.Controls.Add(Me.mLblExportierenInsFormat)
        Me.GroupBox1.Controls.Add(Me.mcbExportFormat)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 106)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'mLblSmallInfo
        '
        Me.mLblSmallInfo.AutoEllipsis = True
        Me.mLblSmallInfo.Location = New System.Drawing.Point(15, 20)
        Me.mLblSmallInfo.Name = "mLblSmallInfo"
        Me.mLblSmallInfo.Size = New System.Drawing.Size(340, 42)
        Me.mLblSmallInfo.TabIndex = 2
        Me.mLblSmallInfo.Text = "SmallInfo"
        '
        'mLblExportierenInsFormat
        '
        Me.mLblExportierenInsFormat.AutoSize = True
        Me.mLblExportierenInsFormat.Location = New System.Drawing.Point(12, 68)
        Me.mLblExportierenInsFormat.Name = "mLblExportierenInsFormat"
        Me.mLblExportierenInsFormat.Size = New System.Drawing.Size(77, 13)
        Me.mLblExportierenInsFormat.TabIndex = 1
        Me.mLblExportierenInsFormat.Text = "Exportieren in_"
        '
        'mcbExportFormat
        '
        Me.mcbExportFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mcbExportFormat.FormattingEnabled = True
        Me.mcbExportFormat.Location = New System.Drawing.Point(168, 65)
        Me.mcbExportFormat.Name = "mcbExportFormat"
        Me.mcbExportFormat.Size = New System.Drawing.Size(187, 21)
        Me.mcbExportFormat.TabIndex = 0
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 204)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmExport"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents mBtnExportieren As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mLblExportierenInsFormat As System.Windows.Forms.Label
    Friend WithEvents mcbExportFormat As System.Windows.Forms.ComboBox
    Friend WithEvents mLblSmallInfo As System.Windows.Forms.Label
    Friend WithEvents mSaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
