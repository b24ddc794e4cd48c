<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBudget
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
        Me.mBtnSchliessen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mBtnSchliessen
        '
        Me.mBtnSchliessen.Location = New System.Drawing.Point(513, 503)
        Me.mBtnSchliessen.Name = "mBtnSchliessen"
        Me.mBtnSchliessen.Size = New System.Drawing.Size(148, 23)
        Me.mBtnSchliessen.TabIndex = 0
        Me.mBtnSchliessen.Text = "Schliessen_"
        Me.mBtnSchliessen.UseVisualStyleBackColor = True
        '
        'frmBudget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 556)
        Me.Controls.Add(Me.mBtnSchliessen)
        Me.KeyPreview = True
        Me.Name = "frmBudget"
        Me.Text = "frmBudget"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mBtnSchliessen As System.Windows.Forms.Button
End Class
