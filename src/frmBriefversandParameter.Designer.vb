<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBriefversandParameter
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
        Me.mCmbStartSendProcess = New System.Windows.Forms.Button
        Me.mCmbAbbrechen = New System.Windows.Forms.Button
        Me.mGroupBoxSenden = New System.Windows.Forms.GroupBox
        Me.mLblDruckmodus = New System.Windows.Forms.Label
        Me.mCbDruckmodus = New System.Windows.Forms.ComboBox
        Me.mLblDruckart = New System.Windows.Forms.Label
        Me.mCbFarbe = New System.Windows.Forms.ComboBox
        Me.mLblTest = New System.Windows.Forms.Label
        Me.mLblRegion = New System.Windows.Forms.Label
        Me.mLblKuvert = New System.Windows.Forms.Label
        Me.mLblPapier = New System.Windows.Forms.Label
        Me.mCbTest = New System.Windows.Forms.ComboBox
        Me.mCbRegion = New System.Windows.Forms.ComboBox
        Me.mCbKuvert = New System.Windows.Forms.ComboBox
        Me.mCbPapier = New System.Windows.Forms.ComboBox
        Me.mGroupBoxOptionDetail = New System.Windows.Forms.GroupBox
        Me.mChkLokalPrint = New System.Windows.Forms.CheckBox
        Me.mGroupBoxSenden.SuspendLayout()
        Me.mGroupBoxOptionDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'mCmbStartSendProcess
        '
        Me.mCmbStartSendProcess.Location = New System.Drawing.Point(354, 261)
        Me.mCmbStartSendProcess.Name = "mCmbStartSendProcess"
        Me.mCmbStartSendProcess.Size = New System.Drawing.Size(121, 30)
        Me.mCmbStartSendProcess.TabIndex = 31
        Me.mCmbStartSendProcess.Text = "Button1"
        Me.mCmbStartSendProcess.UseVisualStyleBackColor = True
        '
        'mCmbAbbrechen
        '
        Me.mCmbAbbrechen.Location = New System.Drawing.Point(488, 261)
        Me.mCmbAbbrechen.Name = "mCmbAbbrechen"
        Me.mCmbAbbrechen.Size = New System.Drawing.Size(121, 30)
        Me.mCmbAbbrechen.TabIndex = 32
        Me.mCmbAbbrechen.Text = "Button1"
        Me.mCmbAbbrechen.UseVisualStyleBackColor = True
        '
        'mGroupBoxSenden
        '
        Me.mGroupBoxSenden.Controls.Add(Me.mLblDruckmodus)
        Me.mGroupBoxSenden.Controls.Add(Me.mCbDruckmodus)
        Me.mGroupBoxSenden.Controls.Add(Me.mLblDruckart)
        Me.mGroupBoxSenden.Controls.Add(Me.mCbFarbe)
        Me.mGroupBoxSenden.Controls.Add(Me.mLblTest)
        Me.mGroupBoxSenden.Controls.Add(Me.mLblRegion)
        Me.mGroupBoxSenden.Controls.Add(Me.mLblKuvert)
        Me.mGroupBoxSenden.Controls.Add(Me.mLblPapier)
        Me.mGroupBoxSenden.Controls.Add(Me.mCbTest)
        Me.mGroupBoxSenden.Controls.Add(Me.mCbRegion)
        Me.mGroupBoxSenden.Controls.Add(Me.mCbKuvert)
        Me.mGroupBoxSenden.Controls.Add(Me.mCbPapier)
        Me.mGroupBoxSenden.Location = New System.Drawing.Point(24, 23)
        Me.mGroupBoxSenden.Name = "mGroupBoxSenden"
        Me.mGroupBoxSenden.Size = New System.Drawing.Size(319, 268)
        Me.mGroupBoxSenden.TabIndex = 1
        Me.mGroupBoxSenden.TabStop = False
        Me.mGroupBoxSenden.Text = "GroupBox1"
        '
        'mLblDruckmodus
        '
        Me.mLblDruckmodus.AutoSize = True
        Me.mLblDruckmodus.Location = New System.Drawing.Point(26, 187)
        Me.mLblDruckmodus.Name = "mLblDruckmodus"
        Me.mLblDruckmodus.Size = New System.Drawing.Size(39, 13)
        Me.mLblDruckmodus.TabIndex = 25
        Me.mLblDruckmodus.Text = "Label1"
        '
        'mCbDruckmodus
        '
        Me.mCbDruckmodus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mCbDruckmodus.FormattingEnabled = True
        Me.mCbDruckmodus.Location = New System.Drawing.Point(96, 184)
        Me.mCbDruckmodus.Name = "mCbDruckmodus"
        Me.mCbDruckmodus.Size = New System.Drawing.Size(199, 21)
        Me.mCbDruckmodus.TabIndex = 24
        '
        'mLblDruckart
        '
        Me.mLblDruckart.AutoSize = True
        Me.mLblDruckart.Location = New System.Drawing.Point(26, 150)
        Me.mLblDruckart.Name = "mLblDruckart"
        Me.mLblDruckart.Size = New System.Drawing.Size(39, 13)
        Me.mLblDruckart.TabIndex = 22
        Me.mLblDruckart.Text = "Label1"
        '
        'mCbFarbe
        '
        Me.mCbFarbe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mCbFarbe.FormattingEnabled = True
        Me.mCbFarbe.Location = New System.Drawing.Point(96, 147)
        Me.mCbFarbe.Name = "mCbFarbe"
        Me.mCbFarbe.Size = New System.Drawing.Size(199, 21)
        Me.mCbFarbe.TabIndex = 23
        '
        'mLblTest
        '
        Me.mLblTest.AutoSize = True
        Me.mLblTest.Location = New System.Drawing.Point(26, 225)
        Me.mLblTest.Name = "mLblTest"
        Me.mLblTest.Size = New System.Drawing.Size(39, 13)
        Me.mLblTest.TabIndex = 20
        Me.mLblTest.Text = "Label1"
        '
        'mLblRegion
        '
        Me.mLblRegion.AutoSize = True
        Me.mLblRegion.Location = New System.Drawing.Point(26, 112)
        Me.mLblRegion.Name = "mLblRegion"
        Me.mLblRegion.Size = New System.Drawing.Size(39, 13)
        Me.mLblRegion.TabIndex = 19
        Me.mLblRegion.Text = "Label1"
        '
        'mLblKuvert
        '
        Me.mLblKuvert.AutoSize = True
        Me.mLblKuvert.Location = New System.Drawing.Point(26, 71)
        Me.mLblKuvert.Name = "mLblKuvert"
        Me.mLblKuvert.Size = New System.Drawing.Size(39, 13)
        Me.mLblKuvert.TabIndex = 18
        Me.mLblKuvert.Text = "Label1"
        '
        'mLblPapier
        '
        Me.mLblPapier.AutoSize = True
        Me.mLblPapier.Location = New System.Drawing.Point(26, 31)
        Me.mLblPapier.Name = "mLblPapier"
        Me.mLblPapier.Size = New System.Drawing.Size(39, 13)
        Me.mLblPapier.TabIndex = 17
        Me.mLblPapier.Text = "Label1"
        '
        'mCbTest
        '
        Me.mCbTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mCbTest.FormattingEnabled = True
        Me.mCbTest.Location = New System.Drawing.Point(96, 222)
        Me.mCbTest.Name = "mCbTest"
        Me.mCbTest.Size = New System.Drawing.Size(199, 21)
        Me.mCbTest.TabIndex = 25
        '
        'mCbRegion
        '
        Me.mCbRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mCbRegion.FormattingEnabled = True
        Me.mCbRegion.Location = New System.Drawing.Point(96, 109)
        Me.mCbRegion.Name = "mCbRegion"
        Me.mCbRegion.Size = New System.Drawing.Size(199, 21)
        Me.mCbRegion.TabIndex = 22
        '
        'mCbKuvert
        '
        Me.mCbKuvert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mCbKuvert.FormattingEnabled = True
        Me.mCbKuvert.Location = New System.Drawing.Point(96, 68)
        Me.mCbKuvert.Name = "mCbKuvert"
        Me.mCbKuvert.Size = New System.Drawing.Size(199, 21)
        Me.mCbKuvert.TabIndex = 21
        '
        'mCbPapier
        '
        Me.mCbPapier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mCbPapier.FormattingEnabled = True
        Me.mCbPapier.Location = New System.Drawing.Point(96, 28)
        Me.mCbPapier.Name = "mCbPapier"
        Me.mCbPapier.Size = New System.Drawing.Size(199, 21)
        Me.mCbPapier.TabIndex = 20
        '
        'mGroupBoxOptionDetail
        '
        Me.mGroupBoxOptionDetail.Controls.Add(Me.mChkLokalPrint)
        Me.mGroupBoxOptionDetail.Location = New System.Drawing.Point(349, 23)
        Me.mGroupBoxOptionDetail.Name = "mGroupBoxOptionDetail"
        Me.mGroupBoxOptionDetail.Size = New System.Drawing.Size(260, 110)
        Me.mGroupBoxOptionDetail.TabIndex = 25
        Me.mGroupBoxOptionDetail.TabStop = False
        Me.mGroupBoxOptionDetail.Text = "GroupBox1"
        '
        'mChkLokalPrint
        '
        Me.mChkLokalPrint.AutoSize = True
        Me.mChkLokalPrint.Location = New System.Drawing.Point(52, 26)
        Me.mChkLokalPrint.Name = "mChkLokalPrint"
        Me.mChkLokalPrint.Size = New System.Drawing.Size(81, 17)
        Me.mChkLokalPrint.TabIndex = 26
        Me.mChkLokalPrint.Text = "CheckBox1"
        Me.mChkLokalPrint.UseVisualStyleBackColor = True
        '
        'frmFinalOrderParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(639, 331)
        Me.Controls.Add(Me.mGroupBoxOptionDetail)
        Me.Controls.Add(Me.mGroupBoxSenden)
        Me.Controls.Add(Me.mCmbAbbrechen)
        Me.Controls.Add(Me.mCmbStartSendProcess)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFinalOrderParameter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmFinalOrderParameter"
        Me.mGroupBoxSenden.ResumeLayout(False)
        Me.mGroupBoxSenden.PerformLayout()
        Me.mGroupBoxOptionDetail.ResumeLayout(False)
        Me.mGroupBoxOptionDetail.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mCmbStartSendProcess As System.Windows.Forms.Button
    Friend WithEvents mCmbAbbrechen As System.Windows.Forms.Button
    Friend WithEvents mGroupBoxSenden As System.Windows.Forms.GroupBox
    Friend WithEvents mLblDruckart As System.Windows.Forms.Label
    Friend WithEvents mCbFarbe As System.Windows.Forms.ComboBox
    Friend WithEvents mLblTest As System.Windows.Forms.Label
    Friend WithEvents mLblRegion As System.Windows.Forms.Label
    Friend WithEvents mLblKuvert As System.Windows.Forms.Label
    Friend WithEvents mLblPapier As System.Windows.Forms.Label
    Friend WithEvents mCbTest As System.Windows.Forms.ComboBox
    Friend WithEvents mCbRegion As System.Windows.Forms.ComboBox
    Friend WithEvents mCbKuvert As System.Windows.Forms.ComboBox
    Friend WithEvents mCbPapier As System.Windows.Forms.ComboBox
    Friend WithEvents mGroupBoxOptionDetail As System.Windows.Forms.GroupBox
    Friend WithEvents mChkLokalPrint As System.Windows.Forms.CheckBox
    Friend WithEvents mLblDruckmodus As System.Windows.Forms.Label
    Friend WithEvents mCbDruckmodus As System.Windows.Forms.ComboBox
End Class
