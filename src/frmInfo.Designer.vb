<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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
        Me.mLblInfo = New System.Windows.Forms.Label
        Me.mCmbSchliessen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'mLblInfo
        '
        Me.mLblInfo.AutoSize = True
        Me.mLblInfo.Location = New System.Drawing.Point(12, 12)
        Me.mLblInfo.Name = "mLblInfo"
        Me.mLblInfo.TabIndex = 0
        '
        'mCmbSchliessen
        '
        Me.mCmbSchliessen.Location = New System.Drawing.Point(222, 120)
        Me.mCmbSchliessen.Name = "mCmbSchliessen"
        Me.mCmbSchliessen.Size = New System.Drawing.Size(110, 32)
        Me.mCmbSchliessen.TabIndex = 1
        '
        'frmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 164)
        Me.Controls.Add(Me.mLblInfo)
        Me.Controls.Add(Me.mCmbSchliessen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mLblInfo As System.Windows.Forms.Label
    Friend WithEvents mCmbSchliessen As System.Windows.Forms.Button
End Class
