<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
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
        Me.mBtnCreateSerialPDF = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'mBtnCreateSerialPDF
        '
        Me.mBtnCreateSerialPDF.Location = New System.Drawing.Point(12, 12)
        Me.mBtnCreateSerialPDF.Name = "mBtnCreateSerialPDF"
        Me.mBtnCreateSerialPDF.Size = New System.Drawing.Size(123, 23)
        Me.mBtnCreateSerialPDF.TabIndex = 0
        Me.mBtnCreateSerialPDF.Text = "PDF Serienbrief"
        Me.mBtnCreateSerialPDF.UseVisualStyleBackColor = True
        Me.mBtnCreateSerialPDF.Visible = False
        '
        'frmTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(310, 104)
        Me.Controls.Add(Me.mBtnCreateSerialPDF)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTest"
        Me.ShowInTaskbar = False
        Me.Text = "Nur zum Testen von Sources"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mBtnCreateSerialPDF As System.Windows.Forms.Button
End Class
