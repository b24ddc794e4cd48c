<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBriefversandSerial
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
        Me.mGrpBHelpGroup = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.mLblHelpMessage = New System.Windows.Forms.Label
        Me.mLblofficeInfo = New System.Windows.Forms.Label
        Me.mGrpBKeyDialog = New System.Windows.Forms.GroupBox
        Me.mBtnReference = New System.Windows.Forms.Button
        Me.mBtnWordvorlage = New System.Windows.Forms.Button
        Me.mTxtWordvorlage = New System.Windows.Forms.TextBox
        Me.mTxtReference = New System.Windows.Forms.TextBox
        Me.mTxtReferenceTable = New System.Windows.Forms.TextBox
        Me.mCmbPreparePdf = New System.Windows.Forms.Button
        Me.mLblReferenceTable = New System.Windows.Forms.Label
        Me.mLblReference = New System.Windows.Forms.Label
        Me.mLblVorlage = New System.Windows.Forms.Label
        Me.mCmbAbbrechen = New System.Windows.Forms.Button
        Me.mOpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.mGrpBHelpGroup.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.mGrpBKeyDialog.SuspendLayout()
        Me.SuspendLayout()
        '
        'mGrpBHelpGroup
        '
        Me.mGrpBHelpGroup.Controls.Add(Me.TableLayoutPanel1)
        Me.mGrpBHelpGroup.Location = New System.Drawing.Point(12, 12)
        Me.mGrpBHelpGroup.Name = "mGrpBHelpGroup"
        Me.mGrpBHelpGroup.Size = New System.Drawing.Size(226, 298)
        Me.mGrpBHelpGroup.TabIndex = 3
        Me.mGrpBHelpGroup.TabStop = False
        Me.mGrpBHelpGroup.Text = "GroupBox1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.mLblHelpMessage, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.mLblofficeInfo, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(207, 262)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'mLblHelpMessage
        '
        Me.mLblHelpMessage.AutoSize = True
        Me.mLblHelpMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mLblHelpMessage.Location = New System.Drawing.Point(3, 0)
        Me.mLblHelpMessage.Name = "mLblHelpMessage"
        Me.mLblHelpMessage.Size = New System.Drawing.Size(201, 179)
        Me.mLblHelpMessage.TabIndex = 3
        Me.mLblHelpMessage.Text = "Label1"
        '
        'mLblofficeInfo
        '
        Me.mLblofficeInfo.AutoSize = True
        Me.mLblofficeInfo.Location = New System.Drawing.Point(3, 184)
        Me.mLblofficeInfo.Name = "mLblofficeInfo"
        Me.mLblofficeInfo.Size = New System.Drawing.Size(39, 13)
        Me.mLblofficeInfo.TabIndex = 4
        Me.mLblofficeInfo.Text = "Label1"
        '
        'mGrpBKeyDialog
        '
        Me.mGrpBKeyDialog.Controls.Add(Me.mBtnReference)
        Me.mGrpBKeyDialog.Controls.Add(Me.mBtnWordvorlage)
        Me.mGrpBKeyDialog.Controls.Add(Me.mTxtWordvorlage)
        Me.mGrpBKeyDialog.Controls.Add(Me.mTxtReference)
        Me.mGrpBKeyDialog.Controls.Add(Me.mTxtReferenceTable)
        Me.mGrpBKeyDialog.Controls.Add(Me.mCmbPreparePdf)
        Me.mGrpBKeyDialog.Controls.Add(Me.mLblReferenceTable)
        Me.mGrpBKeyDialog.Controls.Add(Me.mLblReference)
        Me.mGrpBKeyDialog.Controls.Add(Me.mLblVorlage)
        Me.mGrpBKeyDialog.Location = New System.Drawing.Point(262, 12)
        Me.mGrpBKeyDialog.Name = "mGrpBKeyDialog"
        Me.mGrpBKeyDialog.Size = New System.Drawing.Size(389, 297)
        Me.mGrpBKeyDialog.TabIndex = 4
        Me.mGrpBKeyDialog.TabStop = False
        Me.mGrpBKeyDialog.Text = "GroupBox1"
        '
        'mBtnReference
        '
        Me.mBtnReference.Location = New System.Drawing.Point(341, 91)
        Me.mBtnReference.Name = "mBtnReference"
        Me.mBtnReference.Size = New System.Drawing.Size(28, 19)
        Me.mBtnReference.TabIndex = 8
        Me.mBtnReference.Text = "..."
        Me.mBtnReference.UseVisualStyleBackColor = True
        '
        'mBtnWordvorlage
        '
        Me.mBtnWordvorlage.Location = New System.Drawing.Point(341, 34)
        Me.mBtnWordvorlage.Name = "mBtnWordvorlage"
        Me.mBtnWordvorlage.Size = New System.Drawing.Size(28, 19)
        Me.mBtnWordvorlage.TabIndex = 7
        Me.mBtnWordvorlage.Text = "..."
        Me.mBtnWordvorlage.UseVisualStyleBackColor = True
        '
        'mTxtWordvorlage
        '
        Me.mTxtWordvorlage.Location = New System.Drawing.Point(149, 34)
        Me.mTxtWordvorlage.Name = "mTxtWordvorlage"
        Me.mTxtWordvorlage.ReadOnly = True
        Me.mTxtWordvorlage.Size = New System.Drawing.Size(184, 20)
        Me.mTxtWordvorlage.TabIndex = 6
        '
        'mTxtReference
        '
        Me.mTxtReference.Location = New System.Drawing.Point(149, 90)
        Me.mTxtReference.Name = "mTxtReference"
        Me.mTxtReference.ReadOnly = True
        Me.mTxtReference.Size = New System.Drawing.Size(184, 20)
        Me.mTxtReference.TabIndex = 5
        '
        'mTxtReferenceTable
        '
        Me.mTxtReferenceTable.Location = New System.Drawing.Point(149, 146)
        Me.mTxtReferenceTable.Name = "mTxtReferenceTable"
        Me.mTxtReferenceTable.Size = New System.Drawing.Size(184, 20)
        Me.mTxtReferenceTable.TabIndex = 4
        '
        'mCmbPreparePdf
        '
        Me.mCmbPreparePdf.Location = New System.Drawing.Point(192, 249)
        Me.mCmbPreparePdf.Name = "mCmbPreparePdf"
        Me.mCmbPreparePdf.Size = New System.Drawing.Size(167, 32)
        Me.mCmbPreparePdf.TabIndex = 3
        Me.mCmbPreparePdf.Text = "Button1"
        Me.mCmbPreparePdf.UseVisualStyleBackColor = True
        '
        'mLblReferenceTable
        '
        Me.mLblReferenceTable.AutoSize = True
        Me.mLblReferenceTable.Location = New System.Drawing.Point(35, 146)
        Me.mLblReferenceTable.Name = "mLblReferenceTable"
        Me.mLblReferenceTable.Size = New System.Drawing.Size(81, 13)
        Me.mLblReferenceTable.TabIndex = 2
        Me.mLblReferenceTable.Text = "Referenztabelle"
        '
        'mLblReference
        '
        Me.mLblReference.AutoSize = True
        Me.mLblReference.Location = New System.Drawing.Point(35, 90)
        Me.mLblReference.Name = "mLblReference"
        Me.mLblReference.Size = New System.Drawing.Size(97, 13)
        Me.mLblReference.TabIndex = 1
        Me.mLblReference.Text = "Referenzdokument"
        '
        'mLblVorlage
        '
        Me.mLblVorlage.AutoSize = True
        Me.mLblVorlage.Location = New System.Drawing.Point(35, 34)
        Me.mLblVorlage.Name = "mLblVorlage"
        Me.mLblVorlage.Size = New System.Drawing.Size(43, 13)
        Me.mLblVorlage.TabIndex = 0
        Me.mLblVorlage.Text = "Vorlage"
        '
        'mCmbAbbrechen
        '
        Me.mCmbAbbrechen.Location = New System.Drawing.Point(484, 325)
        Me.mCmbAbbrechen.Name = "mCmbAbbrechen"
        Me.mCmbAbbrechen.Size = New System.Drawing.Size(167, 32)
        Me.mCmbAbbrechen.TabIndex = 4
        Me.mCmbAbbrechen.Text = "Button1"
        Me.mCmbAbbrechen.UseVisualStyleBackColor = True
        '
        'frmBriefversandSerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 369)
        Me.Controls.Add(Me.mCmbAbbrechen)
        Me.Controls.Add(Me.mGrpBKeyDialog)
        Me.Controls.Add(Me.mGrpBHelpGroup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBriefversandSerial"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmPrepareSerialPrint"
        Me.mGrpBHelpGroup.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.mGrpBKeyDialog.ResumeLayout(False)
        Me.mGrpBKeyDialog.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mGrpBHelpGroup As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents mLblHelpMessage As System.Windows.Forms.Label
    Friend WithEvents mGrpBKeyDialog As System.Windows.Forms.GroupBox
    Friend WithEvents mLblReferenceTable As System.Windows.Forms.Label
    Friend WithEvents mLblReference As System.Windows.Forms.Label
    Friend WithEvents mLblVorlage As System.Windows.Forms.Label
    Friend WithEvents mCmbPreparePdf As System.Windows.Forms.Button
    Friend WithEvents mCmbAbbrechen As System.Windows.Forms.Button
    Friend WithEvents mLblofficeInfo As System.Windows.Forms.Label
    Friend WithEvents mOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mTxtWordvorlage As System.Windows.Forms.TextBox
    Friend WithEvents mTxtReference As System.Windows.Forms.TextBox
    Friend WithEvents mTxtReferenceTable As System.Windows.Forms.TextBox
    Friend WithEvents mBtnReference As System.Windows.Forms.Button
    Friend WithEvents mBtnWordvorlage As System.Windows.Forms.Button
End Class
