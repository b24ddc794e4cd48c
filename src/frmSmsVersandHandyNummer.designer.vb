<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsVersandHandyNummer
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
        Me.mLblHandynummer = New System.Windows.Forms.Label()
        Me.mTxtHandynummer = New System.Windows.Forms.TextBox()
        Me.mBtnSchliessen = New System.Windows.Forms.Button()
        Me.mBtnUebernehmen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'mLblHandynummer
        '
        Me.mLblHandynummer.AutoSize = True
        Me.mLblHandynummer.Location = New System.Drawing.Point(13, 13)
        Me.mLblHandynummer.Name = "mLblHandynummer"
        Me.mLblHandynummer.Size = New System.Drawing.Size(81, 13)
        Me.mLblHandynummer.TabIndex = 0
        Me.mLblHandynummer.Text = "Handynummer_"
        '
        'mTxtHandynummer
        '
        Me.mTxtHandynummer.Location = New System.Drawing.Point(122, 13)
        Me.mTxtHandynummer.Name = "mTxtHandynummer"
        Me.mTxtHandynummer.Size = New System.Drawing.Size(143, 20)
        Me.mTxtHandynummer.TabIndex = 1
        '
        'mBtnSchliessen
        '
        Me.mBtnSchliessen.Location = New System.Drawing.Point(155, 39)
        Me.mBtnSchliessen.Name = "mBtnSchliessen"
        Me.mBtnSchliessen.Size = New System.Drawing.Size(110, 32)
        Me.mBtnSchliessen.TabIndex = 3
        Me.mBtnSchliessen.Text = "Abbrechen_"
        Me.mBtnSchliessen.UseVisualStyleBackColor = True
        '
        'mBtnUebernehmen
        '
        Me.mBtnUebernehmen.Location = New System.Drawing.Point(31, 39)
        Me.mBtnUebernehmen.Name = "mBtnUebernehmen"
        Me.mBtnUebernehmen.Size = New System.Drawing.Size(118, 32)
        Me.mBtnUebernehmen.TabIndex = 2
        Me.mBtnUebernehmen.Text = "Übernehmen_"
        Me.mBtnUebernehmen.UseVisualStyleBackColor = True
        '
        'frmSmsVersandHandyNummer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 83)
        Me.Controls.Add(Me.mBtnUebernehmen)
        Me.Controls.Add(Me.mBtnSchliessen)
        Me.Controls.Add(Me.mTxtHandynummer)
        Me.Controls.Add(Me.mLblHandynummer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSmsVersandHandyNummer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmSmsVersandHandyNummer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mLblHandynummer As System.Windows.Forms.Label
    Friend WithEvents mTxtHandynummer As System.Windows.Forms.TextBox
    Friend WithEvents mBtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents mBtnUebernehmen As System.Windows.Forms.Button
End Class
