<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCurrentApplication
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
        Me.mBtnDownload = New System.Windows.Forms.Button
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.mLblMyAppVersion = New System.Windows.Forms.Label
        Me.mLblCurrentAppVersion = New System.Windows.Forms.Label
        Me.mLblMyAppVersionText = New System.Windows.Forms.Label
        Me.mLblCurrentAppVersionText = New System.Windows.Forms.Label
        Me.mGbInfo = New System.Windows.Forms.GroupBox
        Me.mLblInfo = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.mGbInfo.SuspendLayout()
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(375, 208)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnSchliessen, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.mBtnDownload, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(42, 162)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(320, 33)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'mBtnSchliessen
        '
        Me.mBtnSchliessen.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnSchliessen.Location = New System.Drawing.Point(201, 3)
        Me.mBtnSchliessen.Name = "mBtnSchliessen"
        Me.mBtnSchliessen.Size = New System.Drawing.Size(116, 27)
        Me.mBtnSchliessen.TabIndex = 0
        Me.mBtnSchliessen.Text = "Schliessen_"
        Me.mBtnSchliessen.UseVisualStyleBackColor = True
        '
        'mBtnDownload
        '
        Me.mBtnDownload.Dock = System.Windows.Forms.DockStyle.Right
        Me.mBtnDownload.Location = New System.Drawing.Point(40, 3)
        Me.mBtnDownload.Name = "mBtnDownload"
        Me.mBtnDownload.Size = New System.Drawing.Size(117, 27)
        Me.mBtnDownload.TabIndex = 1
        Me.mBtnDownload.Text = "Download_"
        Me.mBtnDownload.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.mLblMyAppVersion, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.mLblCurrentAppVersion, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.mLblMyAppVersionText, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.mLblCurrentAppVersionText, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.mGbInfo, 0, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(13, 13)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(349, 143)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'mLblMyAppVersion
        '
        Me.mLblMyAppVersion.AutoSize = True
        Me.mLblMyAppVersion.Dock = System.Windows.Forms.DockStyle.Top
        Me.mLblMyAppVersion.Location = New System.Drawing.Point(3, 0)
        Me.mLblMyAppVersion.Name = "mLblMyAppVersion"
        Me.mLblMyAppVersion.Size = New System.Drawing.Size(163, 13)
        Me.mLblMyAppVersion.TabIndex = 0
        Me.mLblMyAppVersion.Text = "MyAppVersion"
        '
        'mLblCurrentAppVersion
        '
        Me.mLblCurrentAppVersion.AutoSize = True
        Me.mLblCurrentAppVersion.Dock = System.Windows.Forms.DockStyle.Top
        Me.mLblCurrentAppVersion.Location = New System.Drawing.Point(3, 39)
        Me.mLblCurrentAppVersion.Name = "mLblCurrentAppVersion"
        Me.mLblCurrentAppVersion.Size = New System.Drawing.Size(163, 13)
        Me.mLblCurrentAppVersion.TabIndex = 1
        Me.mLblCurrentAppVersion.Text = "CurrentVerion_"
        '
        'mLblMyAppVersionText
        '
        Me.mLblMyAppVersionText.AutoSize = True
        Me.mLblMyAppVersionText.Location = New System.Drawing.Point(182, 0)
        Me.mLblMyAppVersionText.Name = "mLblMyAppVersionText"
        Me.mLblMyAppVersionText.Size = New System.Drawing.Size(120, 13)
        Me.mLblMyAppVersionText.TabIndex = 2
        Me.mLblMyAppVersionText.Text = "MyAppVersionNummer_"
        '
        'mLblCurrentAppVersionText
        '
        Me.mLblCurrentAppVersionText.AutoSize = True
        Me.mLblCurrentAppVersionText.Dock = System.Windows.Forms.DockStyle.Top
        Me.mLblCurrentAppVersionText.Location = New System.Drawing.Point(182, 39)
        Me.mLblCurrentAppVersionText.Name = "mLblCurrentAppVersionText"
        Me.mLblCurrentAppVersionText.Size = New System.Drawing.Size(164, 13)
        Me.mLblCurrentAppVersionText.TabIndex = 3
        Me.mLblCurrentAppVersionText.Text = "CurrentAppVerisonText"
        '
        'mGbInfo
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.mGbInfo, 3)
        Me.mGbInfo.Controls.Add(Me.mLblInfo)
        Me.mGbInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mGbInfo.Location = New System.Drawing.Point(3, 81)
        Me.mGbInfo.Name = "mGbInfo"
        Me.mGbInfo.Size = New System.Drawing.Size(343, 63)
        Me.mGbInfo.TabIndex = 4
        Me.mGbInfo.TabStop = False
        Me.mGbInfo.Text = "Unsere Empfehlung_"
        '
        'mLblInfo
        '
        Me.mLblInfo.AutoSize = True
        Me.mLblInfo.Location = New System.Drawing.Point(26, 20)
        Me.mLblInfo.Name = "mLblInfo"
        Me.mLblInfo.Size = New System.Drawing.Size(31, 13)
        Me.mLblInfo.TabIndex = 0
        Me.mLblInfo.Text = "Info_"
        '
        'frmCurrentApplication
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 208)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCurrentApplication"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmCurrentApplication"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.mGbInfo.ResumeLayout(False)
        Me.mGbInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mBtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents mBtnDownload As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mLblMyAppVersion As System.Windows.Forms.Label
    Friend WithEvents mLblCurrentAppVersion As System.Windows.Forms.Label
    Friend WithEvents mLblMyAppVersionText As System.Windows.Forms.Label
    Friend WithEvents mLblCurrentAppVersionText As System.Windows.Forms.Label
    Friend WithEvents mGbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents mLblInfo As System.Windows.Forms.Label
End Class
