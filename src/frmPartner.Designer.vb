<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartner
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
        Me.mTCAdmin = New System.Windows.Forms.TabControl()
        Me.mTPPartner = New System.Windows.Forms.TabPage()
        Me.mBtnPartnerNeu = New System.Windows.Forms.Button()
        Me.mLvPartner = New System.Windows.Forms.ListView()
        Me.mTPOrderToPay = New System.Windows.Forms.TabPage()
        Me.mLblZahlungseingang = New System.Windows.Forms.Label()
        Me.mTxtKontoauszugsnr = New System.Windows.Forms.TextBox()
        Me.mDtpZahlungseingang = New System.Windows.Forms.DateTimePicker()
        Me.mBtnSaveZahlungseingang = New System.Windows.Forms.Button()
        Me.mTxtZahlungseingang = New System.Windows.Forms.TextBox()
        Me.mCbPartner = New System.Windows.Forms.ComboBox()
        Me.mCbOrder = New System.Windows.Forms.ComboBox()
        Me.mCbBankverbindung = New System.Windows.Forms.ComboBox()
        Me.mTCAdmin.SuspendLayout()
        Me.mTPPartner.SuspendLayout()
        Me.mTPOrderToPay.SuspendLayout()
        Me.SuspendLayout()
        '
        'mTCAdmin
        '
        Me.mTCAdmin.Controls.Add(Me.mTPPartner)
        Me.mTCAdmin.Controls.Add(Me.mTPOrderToPay)
        Me.mTCAdmin.Location = New System.Drawing.Point(41, 26)
        Me.mTCAdmin.Name = "mTCAdmin"
        Me.mTCAdmin.SelectedIndex = 0
        Me.mTCAdmin.Size = New System.Drawing.Size(787, 512)
        Me.mTCAdmin.TabIndex = 1
        '
        'mTPPartner
        '
        Me.mTPPartner.Controls.Add(Me.mBtnPartnerNeu)
        Me.mTPPartner.Controls.Add(Me.mLvPartner)
        Me.mTPPartner.Location = New System.Drawing.Point(4, 22)
        Me.mTPPartner.Name = "mTPPartner"
        Me.mTPPartner.Padding = New System.Windows.Forms.Padding(3)
        Me.mTPPartner.Size = New System.Drawing.Size(779, 486)
        Me.mTPPartner.TabIndex = 0
        Me.mTPPartner.Text = "mTPPartner"
        Me.mTPPartner.UseVisualStyleBackColor = True
        '
        'mBtnPartnerNeu
        '
        Me.mBtnPartnerNeu.Location = New System.Drawing.Point(578, 442)
        Me.mBtnPartnerNeu.Name = "mBtnPartnerNeu"
        Me.mBtnPartnerNeu.Size = New System.Drawing.Size(181, 26)
        Me.mBtnPartnerNeu.TabIndex = 2
        Me.mBtnPartnerNeu.Text = "mBtnPartnerNeu"
        Me.mBtnPartnerNeu.UseVisualStyleBackColor = True
        '
        'mLvPartner
        '
        Me.mLvPartner.FullRowSelect = True
        Me.mLvPartner.Location = New System.Drawing.Point(17, 29)
        Me.mLvPartner.Name = "mLvPartner"
        Me.mLvPartner.Size = New System.Drawing.Size(756, 406)
        Me.mLvPartner.TabIndex = 1
        Me.mLvPartner.UseCompatibleStateImageBehavior = False
        Me.mLvPartner.View = System.Windows.Forms.View.Details
        '
        'mTPOrderToPay
        '
        Me.mTPOrderToPay.Controls.Add(Me.mLblZahlungseingang)
        Me.mTPOrderToPay.Controls.Add(Me.mTxtKontoauszugsnr)
        Me.mTPOrderToPay.Controls.Add(Me.mDtpZahlungseingang)
        Me.mTPOrderToPay.Controls.Add(Me.mBtnSaveZahlungseingang)
        Me.mTPOrderToPay.Controls.Add(Me.mTxtZahlungseingang)
        Me.mTPOrderToPay.Controls.Add(Me.mCbPartner)
        Me.mTPOrderToPay.Controls.Add(Me.mCbOrder)
        Me.mTPOrderToPay.Controls.Add(Me.mCbBankverbindung)
        Me.mTPOrderToPay.Location = New System.Drawing.Point(4, 22)
        Me.mTPOrderToPay.Name = "mTPOrderToPay"
        Me.mTPOrderToPay.Padding = New System.Windows.Forms.Padding(3)
        Me.mTPOrderToPay.Size = New System.Drawing.Size(779, 486)
        Me.mTPOrderToPay.TabIndex = 1
        Me.mTPOrderToPay.Text = "mTPOrderToPay"
        Me.mTPOrderToPay.UseVisualStyleBackColor = True
        '
        'mLblZahlungseingang
        '
        Me.mLblZahlungseingang.AutoSize = True
        Me.mLblZahlungseingang.Location = New System.Drawing.Point(267, 126)
        Me.mLblZahlungseingang.Name = "mLblZahlungseingang"
        Me.mLblZahlungseingang.Size = New System.Drawing.Size(111, 13)
        Me.mLblZahlungseingang.TabIndex = 7
        Me.mLblZahlungseingang.Text = "mLblZahlungseingang"
        '
        'mTxtKontoauszugsnr
        '
        Me.mTxtKontoauszugsnr.Location = New System.Drawing.Point(408, 68)
        Me.mTxtKontoauszugsnr.Name = "mTxtKontoauszugsnr"
        Me.mTxtKontoauszugsnr.Size = New System.Drawing.Size(66, 20)
        Me.mTxtKontoauszugsnr.TabIndex = 6
        '
        'mDtpZahlungseingang
        '
        Me.mDtpZahlungseingang.Location = New System.Drawing.Point(51, 122)
        Me.mDtpZahlungseingang.Name = "mDtpZahlungseingang"
        Me.mDtpZahlungseingang.Size = New System.Drawing.Size(200, 20)
        Me.mDtpZahlungseingang.TabIndex = 5
        '
        'mBtnSaveZahlungseingang
        '
        Me.mBtnSaveZahlungseingang.Location = New System.Drawing.Point(332, 163)
        Me.mBtnSaveZahlungseingang.Name = "mBtnSaveZahlungseingang"
        Me.mBtnSaveZahlungseingang.Size = New System.Drawing.Size(142, 31)
        Me.mBtnSaveZahlungseingang.TabIndex = 4
        Me.mBtnSaveZahlungseingang.Text = "Guthaben speichern"
        Me.mBtnSaveZahlungseingang.UseVisualStyleBackColor = True
        '
        'mTxtZahlungseingang
        '
        Me.mTxtZahlungseingang.Location = New System.Drawing.Point(374, 123)
        Me.mTxtZahlungseingang.Name = "mTxtZahlungseingang"
        Me.mTxtZahlungseingang.Size = New System.Drawing.Size(100, 20)
        Me.mTxtZahlungseingang.TabIndex = 3
        '
        'mCbPartner
        '
        Me.mCbPartner.FormattingEnabled = True
        Me.mCbPartner.Location = New System.Drawing.Point(372, 310)
        Me.mCbPartner.Name = "mCbPartner"
        Me.mCbPartner.Size = New System.Drawing.Size(350, 21)
        Me.mCbPartner.TabIndex = 2
        Me.mCbPartner.Visible = False
        '
        'mCbOrder
        '
        Me.mCbOrder.FormattingEnabled = True
        Me.mCbOrder.Location = New System.Drawing.Point(51, 95)
        Me.mCbOrder.Name = "mCbOrder"
        Me.mCbOrder.Size = New System.Drawing.Size(423, 21)
        Me.mCbOrder.TabIndex = 1
        '
        'mCbBankverbindung
        '
        Me.mCbBankverbindung.FormattingEnabled = True
        Me.mCbBankverbindung.Location = New System.Drawing.Point(51, 68)
        Me.mCbBankverbindung.Name = "mCbBankverbindung"
        Me.mCbBankverbindung.Size = New System.Drawing.Size(350, 21)
        Me.mCbBankverbindung.TabIndex = 0
        '
        'frmPartner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(886, 589)
        Me.Controls.Add(Me.mTCAdmin)
        Me.Name = "frmPartner"
        Me.Text = "frmPartner"
        Me.mTCAdmin.ResumeLayout(False)
        Me.mTPPartner.ResumeLayout(False)
        Me.mTPOrderToPay.ResumeLayout(False)
        Me.mTPOrderToPay.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mTCAdmin As System.Windows.Forms.TabControl
    Friend WithEvents mTPPartner As System.Windows.Forms.TabPage
    Friend WithEvents mLvPartner As System.Windows.Forms.ListView
    Friend WithEvents mTPOrderToPay As System.Windows.Forms.TabPage
    Friend WithEvents mCbPartner As System.Windows.Forms.ComboBox
    Friend WithEvents mCbOrder As System.Windows.Forms.ComboBox
    Friend WithEvents mCbBankverbindung As System.Windows.Forms.ComboBox
    Friend WithEvents mTxtZahlungseingang As System.Windows.Forms.TextBox
    Friend WithEvents mBtnSaveZahlungseingang As System.Windows.Forms.Button
    Friend WithEvents mDtpZahlungseingang As System.Windows.Forms.DateTimePicker
    Friend WithEvents mTxtKontoauszugsnr As System.Windows.Forms.TextBox
    Friend WithEvents mLblZahlungseingang As System.Windows.Forms.Label
    Friend WithEvents mBtnPartnerNeu As System.Windows.Forms.Button
End Class
