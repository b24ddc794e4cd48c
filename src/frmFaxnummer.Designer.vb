<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFaxnummer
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
        Me.mBtnUebernehmen = New System.Windows.Forms.Button
        Me.mBtnSchliessen = New System.Windows.Forms.Button
        Me.mTxtFaxnummer = New System.Windows.Forms.TextBox
        Me.mLblFaxnummer = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'mBtnUebernehmen
        '
        Me.mBtnUebernehmen.Location = New System.Drawing.Point(30, 35)
        Me.mBtnUebernehmen.Name = "mBtnUebernehmen"
        Me.mBtnUebernehmen.Size = New System.Drawing.Size(118, 32)
        Me.mBtnUebernehmen.TabIndex = 6
        Me.mBtnUebernehmen.Text = "Übernehmen_"
        Me.mBtnUebernehmen.UseVisualStyleBackColor = True
        '
        'mBtnSchliessen
        '
        Me.mBtnSchliessen.Location = New System.Drawing.Point(154, 35)
        Me.mBtnSchliessen.Name = "mBtnSchliessen"
        Me.mBtnSchliessen.Size = New System.Drawing.Size(110, 32)
        Me.mBtnSchliessen.TabIndex = 7
        Me.mBtnSchliessen.Text = "Abbrechen_"
        Me.mBtnSchliessen.UseVisualStyleBackColor = True
        '
        'mTxtFaxnummer
        '
        Me.mTxtFaxnummer.Location = New System.Drawing.Point(121, 9)
        Me.mTxtFaxnummer.Name = "mTxtFaxnummer"
        Me.mTxtFaxnummer.Size = New System.Drawing.Size(143, 20)
        Me.mTxtFaxnummer.TabIndex = 5
        '
        'mLblFaxnummer
        '
        Me.mLblFaxnummer.AutoSize = True
        Me.mLblFaxnummer.Location = New System.Drawing.Point(12, 9)
        Me.mLblFaxnummer.Name = "mLblFaxnummer"
        Me.mLblFaxnummer.Size = New System.Drawing.Size(67, 13)
        Me.mLblFaxnummer.TabIndex = 4
        Me.mLblFaxnummer.Text = "Faxnummer_"
        '
        'frmFaxnummer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 81)
        Me.Controls.Add(Me.mBtnUebernehmen)
        Me.Controls.Add(Me.mBtnSchliessen)
        Me.Controls.Add(Me.mTxtFaxnummer)
        Me.Controls.Add(Me.mLblFaxnummer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFaxnummer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmFaxnummer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mBtnUebernehmen As System.Windows.Forms.Button
    Friend WithEvents mBtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents mTxtFaxnummer As System.Windows.Forms.TextBox
    Friend WithEvents mLblFaxnummer As System.Windows.Forms.Label
End Class
