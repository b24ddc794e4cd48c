<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomer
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
        Me.mGrbKundendaten = New System.Windows.Forms.GroupBox
        Me.mGroupboxNewsletter = New System.Windows.Forms.GroupBox
        Me.mTxtNewsletterAnrede = New System.Windows.Forms.TextBox
        Me.mLblNewsletterAnrede = New System.Windows.Forms.Label
        Me.mChkNewsletter = New System.Windows.Forms.CheckBox
        Me.mBtnCustomerUpdate = New System.Windows.Forms.Button
        Me.mTxtAdressline7 = New System.Windows.Forms.TextBox
        Me.mTxtAdressline6 = New System.Windows.Forms.TextBox
        Me.mTxtAdressline5 = New System.Windows.Forms.TextBox
        Me.mTxtAdressline4 = New System.Windows.Forms.TextBox
        Me.mTxtAdressline3 = New System.Windows.Forms.TextBox
        Me.mTxtAdressline2 = New System.Windows.Forms.TextBox
        Me.mLblMail = New System.Windows.Forms.Label
        Me.mLblFax = New System.Windows.Forms.Label
        Me.mLblTelefon = New System.Windows.Forms.Label
        Me.mLblAnschrift = New System.Windows.Forms.Label
        Me.mLblKdnr = New System.Windows.Forms.Label
        Me.mTxtMail = New System.Windows.Forms.TextBox
        Me.mTxtFax = New System.Windows.Forms.TextBox
        Me.mTxtTelefon = New System.Windows.Forms.TextBox
        Me.mTxtAdressline1 = New System.Windows.Forms.TextBox
        Me.mTxtKdnr = New System.Windows.Forms.TextBox
        Me.mGrpbSeriennummer = New System.Windows.Forms.GroupBox
        Me.mBtnAktivieren = New System.Windows.Forms.Button
        Me.mLblActivationStatus = New System.Windows.Forms.Label
        Me.mLblSeriennummer = New System.Windows.Forms.Label
        Me.mTxtSeriennummer = New System.Windows.Forms.TextBox
        Me.mbtnSchliessen = New System.Windows.Forms.Button
        Me.mGrbKundendaten.SuspendLayout()
        Me.mGroupboxNewsletter.SuspendLayout()
        Me.mGrpbSeriennummer.SuspendLayout()
        Me.SuspendLayout()
        '
        'mGrbKundendaten
        '
        Me.mGrbKundendaten.Controls.Add(Me.mGroupboxNewsletter)
        Me.mGrbKundendaten.Controls.Add(Me.mChkNewsletter)
        Me.mGrbKundendaten.Controls.Add(Me.mBtnCustomerUpdate)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline7)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline6)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline5)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline4)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline3)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline2)
        Me.mGrbKundendaten.Controls.Add(Me.mLblMail)
        Me.mGrbKundendaten.Controls.Add(Me.mLblFax)
        Me.mGrbKundendaten.Controls.Add(Me.mLblTelefon)
        Me.mGrbKundendaten.Controls.Add(Me.mLblAnschrift)
        Me.mGrbKundendaten.Controls.Add(Me.mLblKdnr)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtMail)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtFax)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtTelefon)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline1)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtKdnr)
        Me.mGrbKundendaten.Location = New System.Drawing.Point(35, 26)
        Me.mGrbKundendaten.Name = "mGrbKundendaten"
        Me.mGrbKundendaten.Size = New System.Drawing.Size(407, 496)
        Me.mGrbKundendaten.TabIndex = 0
        Me.mGrbKundendaten.TabStop = False
        Me.mGrbKundendaten.Text = "mKundendaten"
        '
        'mGroupboxNewsletter
        '
        Me.mGroupboxNewsletter.Controls.Add(Me.mTxtNewsletterAnrede)
        Me.mGroupboxNewsletter.Controls.Add(Me.mLblNewsletterAnrede)
        Me.mGroupboxNewsletter.Location = New System.Drawing.Point(19, 366)
        Me.mGroupboxNewsletter.Name = "mGroupboxNewsletter"
        Me.mGroupboxNewsletter.Size = New System.Drawing.Size(353, 69)
        Me.mGroupboxNewsletter.TabIndex = 22
        Me.mGroupboxNewsletter.TabStop = False
        '
        'mTxtNewsletterAnrede
        '
        Me.mTxtNewsletterAnrede.Location = New System.Drawing.Point(10, 26)
        Me.mTxtNewsletterAnrede.MaxLength = 80
        Me.mTxtNewsletterAnrede.Name = "mTxtNewsletterAnrede"
        Me.mTxtNewsletterAnrede.Size = New System.Drawing.Size(337, 20)
        Me.mTxtNewsletterAnrede.TabIndex = 1
        '
        'mLblNewsletterAnrede
        '
        Me.mLblNewsletterAnrede.AutoSize = True
        Me.mLblNewsletterAnrede.Location = New System.Drawing.Point(7, 9)
        Me.mLblNewsletterAnrede.Name = "mLblNewsletterAnrede"
        Me.mLblNewsletterAnrede.Size = New System.Drawing.Size(94, 13)
        Me.mLblNewsletterAnrede.TabIndex = 0
        Me.mLblNewsletterAnrede.Text = "Newsletter-Anrede"
        '
        'mChkNewsletter
        '
        Me.mChkNewsletter.AutoSize = True
        Me.mChkNewsletter.Location = New System.Drawing.Point(19, 351)
        Me.mChkNewsletter.Name = "mChkNewsletter"
        Me.mChkNewsletter.Size = New System.Drawing.Size(110, 17)
        Me.mChkNewsletter.TabIndex = 21
        Me.mChkNewsletter.Text = "Newsletter-Option"
        Me.mChkNewsletter.UseVisualStyleBackColor = True
        '
        'mBtnCustomerUpdate
        '
        Me.mBtnCustomerUpdate.Location = New System.Drawing.Point(240, 451)
        Me.mBtnCustomerUpdate.Name = "mBtnCustomerUpdate"
        Me.mBtnCustomerUpdate.Size = New System.Drawing.Size(132, 32)
        Me.mBtnCustomerUpdate.TabIndex = 20
        Me.mBtnCustomerUpdate.Text = "Aktualisieren"
        Me.mBtnCustomerUpdate.UseVisualStyleBackColor = True
        '
        'mTxtAdressline7
        '
        Me.mTxtAdressline7.Location = New System.Drawing.Point(97, 214)
        Me.mTxtAdressline7.Name = "mTxtAdressline7"
        Me.mTxtAdressline7.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline7.TabIndex = 19
        '
        'mTxtAdressline6
        '
        Me.mTxtAdressline6.Location = New System.Drawing.Point(97, 188)
        Me.mTxtAdressline6.Name = "mTxtAdressline6"
        Me.mTxtAdressline6.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline6.TabIndex = 18
        '
        'mTxtAdressline5
        '
        Me.mTxtAdressline5.Location = New System.Drawing.Point(97, 162)
        Me.mTxtAdressline5.Name = "mTxtAdressline5"
        Me.mTxtAdressline5.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline5.TabIndex = 17
        '
        'mTxtAdressline4
        '
        Me.mTxtAdressline4.Location = New System.Drawing.Point(97, 136)
        Me.mTxtAdressline4.Name = "mTxtAdressline4"
        Me.mTxtAdressline4.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline4.TabIndex = 16
        '
        'mTxtAdressline3
        '
        Me.mTxtAdressline3.Location = New System.Drawing.Point(97, 110)
        Me.mTxtAdressline3.Name = "mTxtAdressline3"
        Me.mTxtAdressline3.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline3.TabIndex = 15
        '
        'mTxtAdressline2
        '
        Me.mTxtAdressline2.Location = New System.Drawing.Point(97, 84)
        Me.mTxtAdressline2.Name = "mTxtAdressline2"
        Me.mTxtAdressline2.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline2.TabIndex = 14
        '
        'mLblMail
        '
        Me.mLblMail.AutoSize = True
        Me.mLblMail.Location = New System.Drawing.Point(16, 313)
        Me.mLblMail.Name = "mLblMail"
        Me.mLblMail.Size = New System.Drawing.Size(36, 13)
        Me.mLblMail.TabIndex = 13
        Me.mLblMail.Text = "E-Mail"
        '
        'mLblFax
        '
        Me.mLblFax.AutoSize = True
        Me.mLblFax.Location = New System.Drawing.Point(16, 287)
        Me.mLblFax.Name = "mLblFax"
        Me.mLblFax.Size = New System.Drawing.Size(24, 13)
        Me.mLblFax.TabIndex = 12
        Me.mLblFax.Text = "Fax"
        '
        'mLblTelefon
        '
        Me.mLblTelefon.AutoSize = True
        Me.mLblTelefon.Location = New System.Drawing.Point(16, 261)
        Me.mLblTelefon.Name = "mLblTelefon"
        Me.mLblTelefon.Size = New System.Drawing.Size(43, 13)
        Me.mLblTelefon.TabIndex = 11
        Me.mLblTelefon.Text = "Telefon"
        '
        'mLblAnschrift
        '
        Me.mLblAnschrift.AutoSize = True
        Me.mLblAnschrift.Location = New System.Drawing.Point(16, 61)
        Me.mLblAnschrift.Name = "mLblAnschrift"
        Me.mLblAnschrift.Size = New System.Drawing.Size(48, 13)
        Me.mLblAnschrift.TabIndex = 10
        Me.mLblAnschrift.Text = "Anschrift"
        '
        'mLblKdnr
        '
        Me.mLblKdnr.AutoSize = True
        Me.mLblKdnr.Location = New System.Drawing.Point(16, 25)
        Me.mLblKdnr.Name = "mLblKdnr"
        Me.mLblKdnr.Size = New System.Drawing.Size(62, 13)
        Me.mLblKdnr.TabIndex = 9
        Me.mLblKdnr.Text = "Kd-Nummer"
        '
        'mTxtMail
        '
        Me.mTxtMail.Location = New System.Drawing.Point(97, 310)
        Me.mTxtMail.Name = "mTxtMail"
        Me.mTxtMail.Size = New System.Drawing.Size(207, 20)
        Me.mTxtMail.TabIndex = 8
        '
        'mTxtFax
        '
        Me.mTxtFax.Location = New System.Drawing.Point(97, 284)
        Me.mTxtFax.Name = "mTxtFax"
        Me.mTxtFax.Size = New System.Drawing.Size(207, 20)
        Me.mTxtFax.TabIndex = 7
        '
        'mTxtTelefon
        '
        Me.mTxtTelefon.Location = New System.Drawing.Point(97, 258)
        Me.mTxtTelefon.Name = "mTxtTelefon"
        Me.mTxtTelefon.Size = New System.Drawing.Size(207, 20)
        Me.mTxtTelefon.TabIndex = 6
        '
        'mTxtAdressline1
        '
        Me.mTxtAdressline1.Location = New System.Drawing.Point(97, 58)
        Me.mTxtAdressline1.Name = "mTxtAdressline1"
        Me.mTxtAdressline1.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline1.TabIndex = 1
        '
        'mTxtKdnr
        '
        Me.mTxtKdnr.Location = New System.Drawing.Point(97, 19)
        Me.mTxtKdnr.Name = "mTxtKdnr"
        Me.mTxtKdnr.ReadOnly = True
        Me.mTxtKdnr.Size = New System.Drawing.Size(207, 20)
        Me.mTxtKdnr.TabIndex = 0
        '
        'mGrpbSeriennummer
        '
        Me.mGrpbSeriennummer.Controls.Add(Me.mBtnAktivieren)
        Me.mGrpbSeriennummer.Controls.Add(Me.mLblActivationStatus)
        Me.mGrpbSeriennummer.Controls.Add(Me.mLblSeriennummer)
        Me.mGrpbSeriennummer.Controls.Add(Me.mTxtSeriennummer)
        Me.mGrpbSeriennummer.Location = New System.Drawing.Point(465, 26)
        Me.mGrpbSeriennummer.Name = "mGrpbSeriennummer"
        Me.mGrpbSeriennummer.Size = New System.Drawing.Size(269, 156)
        Me.mGrpbSeriennummer.TabIndex = 1
        Me.mGrpbSeriennummer.TabStop = False
        Me.mGrpbSeriennummer.Text = "GroupBox1"
        '
        'mBtnAktivieren
        '
        Me.mBtnAktivieren.Location = New System.Drawing.Point(113, 110)
        Me.mBtnAktivieren.Name = "mBtnAktivieren"
        Me.mBtnAktivieren.Size = New System.Drawing.Size(132, 32)
        Me.mBtnAktivieren.TabIndex = 3
        Me.mBtnAktivieren.Text = "mAktivieren"
        Me.mBtnAktivieren.UseVisualStyleBackColor = True
        '
        'mLblActivationStatus
        '
        Me.mLblActivationStatus.AutoSize = True
        Me.mLblActivationStatus.Location = New System.Drawing.Point(18, 77)
        Me.mLblActivationStatus.Name = "mLblActivationStatus"
        Me.mLblActivationStatus.Size = New System.Drawing.Size(84, 13)
        Me.mLblActivationStatus.TabIndex = 2
        Me.mLblActivationStatus.Text = "ActivationStatus"
        '
        'mLblSeriennummer
        '
        Me.mLblSeriennummer.AutoSize = True
        Me.mLblSeriennummer.Location = New System.Drawing.Point(15, 26)
        Me.mLblSeriennummer.Name = "mLblSeriennummer"
        Me.mLblSeriennummer.Size = New System.Drawing.Size(74, 13)
        Me.mLblSeriennummer.TabIndex = 1
        Me.mLblSeriennummer.Text = "Seriennummer"
        '
        'mTxtSeriennummer
        '
        Me.mTxtSeriennummer.Location = New System.Drawing.Point(18, 45)
        Me.mTxtSeriennummer.Name = "mTxtSeriennummer"
        Me.mTxtSeriennummer.Size = New System.Drawing.Size(227, 20)
        Me.mTxtSeriennummer.TabIndex = 0
        '
        'mbtnSchliessen
        '
        Me.mbtnSchliessen.Location = New System.Drawing.Point(602, 477)
        Me.mbtnSchliessen.Name = "mbtnSchliessen"
        Me.mbtnSchliessen.Size = New System.Drawing.Size(132, 32)
        Me.mbtnSchliessen.TabIndex = 3
        Me.mbtnSchliessen.Text = "mSchliessen"
        Me.mbtnSchliessen.UseVisualStyleBackColor = True
        '
        'frmCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 547)
        Me.Controls.Add(Me.mbtnSchliessen)
        Me.Controls.Add(Me.mGrpbSeriennummer)
        Me.Controls.Add(Me.mGrbKundendaten)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustomer"
        Me.ShowInTaskbar = False
        Me.Text = "frmCustomer"
        Me.mGrbKundendaten.ResumeLayout(False)
        Me.mGrbKundendaten.PerformLayout()
        Me.mGroupboxNewsletter.ResumeLayout(False)
        Me.mGroupboxNewsletter.PerformLayout()
        Me.mGrpbSeriennummer.ResumeLayout(False)
        Me.mGrpbSeriennummer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mGrbKundendaten As System.Windows.Forms.GroupBox
    Friend WithEvents mGrpbSeriennummer As System.Windows.Forms.GroupBox
    Friend WithEvents mLblKdnr As System.Windows.Forms.Label
    Friend WithEvents mTxtMail As System.Windows.Forms.TextBox
    Friend WithEvents mTxtFax As System.Windows.Forms.TextBox
    Friend WithEvents mTxtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline1 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtKdnr As System.Windows.Forms.TextBox
    Friend WithEvents mLblSeriennummer As System.Windows.Forms.Label
    Friend WithEvents mTxtSeriennummer As System.Windows.Forms.TextBox
    Friend WithEvents mLblMail As System.Windows.Forms.Label
    Friend WithEvents mLblFax As System.Windows.Forms.Label
    Friend WithEvents mLblTelefon As System.Windows.Forms.Label
    Friend WithEvents mLblAnschrift As System.Windows.Forms.Label
    Friend WithEvents mbtnSchliessen As System.Windows.Forms.Button
    Friend WithEvents mLblActivationStatus As System.Windows.Forms.Label
    Friend WithEvents mTxtAdressline7 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline6 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline5 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline4 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline3 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline2 As System.Windows.Forms.TextBox
    Friend WithEvents mBtnCustomerUpdate As System.Windows.Forms.Button
    Friend WithEvents mChkNewsletter As System.Windows.Forms.CheckBox
    Friend WithEvents mGroupboxNewsletter As System.Windows.Forms.GroupBox
    Friend WithEvents mLblNewsletterAnrede As System.Windows.Forms.Label
    Friend WithEvents mTxtNewsletterAnrede As System.Windows.Forms.TextBox
    Friend WithEvents mBtnAktivieren As System.Windows.Forms.Button
End Class
