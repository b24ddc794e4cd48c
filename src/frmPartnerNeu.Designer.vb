<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartnerNeu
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
        Me.mBtnSaveAndClose = New System.Windows.Forms.Button()
        Me.mBtnClose = New System.Windows.Forms.Button()
        Me.mTpAnrede = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.mLblAnredeKorrespondenz = New System.Windows.Forms.Label()
        Me.mTxtAnredeKorrespondenz = New System.Windows.Forms.TextBox()
        Me.mBtnNav76 = New System.Windows.Forms.Button()
        Me.mBtnNav78 = New System.Windows.Forms.Button()
        Me.mGroupboxNewsletter = New System.Windows.Forms.GroupBox()
        Me.mTxtNewsletterAnrede = New System.Windows.Forms.TextBox()
        Me.mLblNewsletterAnrede = New System.Windows.Forms.Label()
        Me.mChkNewsletter = New System.Windows.Forms.CheckBox()
        Me.mTpBemerkung = New System.Windows.Forms.TabPage()
        Me.mBtnNav87 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.mRtbBemerkung = New System.Windows.Forms.RichTextBox()
        Me.mlblBemerkung = New System.Windows.Forms.Label()
        Me.mTpZahlungsoption = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.mLblEinheitTage2 = New System.Windows.Forms.Label()
        Me.mlblEinheitProzent = New System.Windows.Forms.Label()
        Me.mLblEinheitEuro = New System.Windows.Forms.Label()
        Me.mlblEinheitTage = New System.Windows.Forms.Label()
        Me.mCbLiefersperre = New System.Windows.Forms.CheckBox()
        Me.mLblKreditlimit = New System.Windows.Forms.Label()
        Me.mTxtKreditlimit = New System.Windows.Forms.TextBox()
        Me.mTxtSkonto = New System.Windows.Forms.TextBox()
        Me.mLblSkonto = New System.Windows.Forms.Label()
        Me.mLblSkontotage = New System.Windows.Forms.Label()
        Me.mLblZahlungsziel = New System.Windows.Forms.Label()
        Me.mTxtSkontotage = New System.Windows.Forms.TextBox()
        Me.mTxtZahlungsziel = New System.Windows.Forms.TextBox()
        Me.mLblRechnungsversand = New System.Windows.Forms.Label()
        Me.mCbRechnungsversand = New System.Windows.Forms.ComboBox()
        Me.mBtnNav54 = New System.Windows.Forms.Button()
        Me.mBtnNav56 = New System.Windows.Forms.Button()
        Me.mTpBankverbindung = New System.Windows.Forms.TabPage()
        Me.mBtnNav43 = New System.Windows.Forms.Button()
        Me.mBtnNav45 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mTxtBankIban = New System.Windows.Forms.TextBox()
        Me.mTxtBankBlz = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.mLblBankbez = New System.Windows.Forms.Label()
        Me.mTxtBankkontoinhaber = New System.Windows.Forms.TextBox()
        Me.mTxtBankKontonummer = New System.Windows.Forms.TextBox()
        Me.mTxtBankbez = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.mLblIban = New System.Windows.Forms.Label()
        Me.mLblBlz = New System.Windows.Forms.Label()
        Me.mLblKontoinhaber = New System.Windows.Forms.Label()
        Me.mLblKto = New System.Windows.Forms.Label()
        Me.mLblBankname = New System.Windows.Forms.Label()
        Me.mTxtBankname = New System.Windows.Forms.TextBox()
        Me.mTpAnschrift = New System.Windows.Forms.TabPage()
        Me.mBtnNav21 = New System.Windows.Forms.Button()
        Me.mBtnNav23 = New System.Windows.Forms.Button()
        Me.mGrbKundendaten = New System.Windows.Forms.GroupBox()
        Me.mTxtAdressline7 = New System.Windows.Forms.TextBox()
        Me.mTxtAdressline6 = New System.Windows.Forms.TextBox()
        Me.mTxtAdressline5 = New System.Windows.Forms.TextBox()
        Me.mTxtAdressline4 = New System.Windows.Forms.TextBox()
        Me.mTxtAdressline3 = New System.Windows.Forms.TextBox()
        Me.mTxtAdressline2 = New System.Windows.Forms.TextBox()
        Me.mLblAnschrift = New System.Windows.Forms.Label()
        Me.mTxtAdressline1 = New System.Windows.Forms.TextBox()
        Me.mTcPartner = New System.Windows.Forms.TabControl()
        Me.mTpAllgemein = New System.Windows.Forms.TabPage()
        Me.mBtnNav12 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.mDtpGeburtstag = New System.Windows.Forms.DateTimePicker()
        Me.mLblGeburtstag = New System.Windows.Forms.Label()
        Me.mLblKontaktname = New System.Windows.Forms.Label()
        Me.mTxtKontaktname = New System.Windows.Forms.TextBox()
        Me.mLblFirma = New System.Windows.Forms.Label()
        Me.mTxtFirma = New System.Windows.Forms.TextBox()
        Me.mLblFremdnummer = New System.Windows.Forms.Label()
        Me.mTxtFremdnummer = New System.Windows.Forms.TextBox()
        Me.mLblMatch2 = New System.Windows.Forms.Label()
        Me.mTxtMatch2 = New System.Windows.Forms.TextBox()
        Me.mLblMatch1 = New System.Windows.Forms.Label()
        Me.mTxtMatch1 = New System.Windows.Forms.TextBox()
        Me.mLblKdnr = New System.Windows.Forms.Label()
        Me.mTxtKdnr = New System.Windows.Forms.TextBox()
        Me.mTpKontakt = New System.Windows.Forms.TabPage()
        Me.mBtnNav32 = New System.Windows.Forms.Button()
        Me.mBtnNav34 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.mBtnSendMail = New System.Windows.Forms.Button()
        Me.mTxtMobil = New System.Windows.Forms.TextBox()
        Me.mLblMobil = New System.Windows.Forms.Label()
        Me.mLblMail = New System.Windows.Forms.Label()
        Me.mLblFax = New System.Windows.Forms.Label()
        Me.mLblTelefon = New System.Windows.Forms.Label()
        Me.mTxtMail = New System.Windows.Forms.TextBox()
        Me.mTxtFax = New System.Windows.Forms.TextBox()
        Me.mTxtTelefon = New System.Windows.Forms.TextBox()
        Me.mTpLogin = New System.Windows.Forms.TabPage()
        Me.mBtnNav65 = New System.Windows.Forms.Button()
        Me.mBtnNav67 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.mLblLoginPassword = New System.Windows.Forms.Label()
        Me.mTxtLoginPassword = New System.Windows.Forms.TextBox()
        Me.mLblLoginUsername = New System.Windows.Forms.Label()
        Me.mTxtLoginUsername = New System.Windows.Forms.TextBox()
        Me.mLbShortPartnerInfo = New System.Windows.Forms.Label()
        Me.mTpAnrede.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.mGroupboxNewsletter.SuspendLayout()
        Me.mTpBemerkung.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.mTpZahlungsoption.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.mTpBankverbindung.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.mTpAnschrift.SuspendLayout()
        Me.mGrbKundendaten.SuspendLayout()
        Me.mTcPartner.SuspendLayout()
        Me.mTpAllgemein.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.mTpKontakt.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.mTpLogin.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'mBtnSaveAndClose
        '
        Me.mBtnSaveAndClose.Location = New System.Drawing.Point(216, 390)
        Me.mBtnSaveAndClose.Name = "mBtnSaveAndClose"
        Me.mBtnSaveAndClose.Size = New System.Drawing.Size(176, 33)
        Me.mBtnSaveAndClose.TabIndex = 1
        Me.mBtnSaveAndClose.Text = "mBtnSaveAndClose"
        Me.mBtnSaveAndClose.UseVisualStyleBackColor = True
        '
        'mBtnClose
        '
        Me.mBtnClose.Location = New System.Drawing.Point(411, 390)
        Me.mBtnClose.Name = "mBtnClose"
        Me.mBtnClose.Size = New System.Drawing.Size(117, 33)
        Me.mBtnClose.TabIndex = 2
        Me.mBtnClose.Text = "mBtnClose"
        Me.mBtnClose.UseVisualStyleBackColor = True
        '
        'mTpAnrede
        '
        Me.mTpAnrede.Controls.Add(Me.GroupBox7)
        Me.mTpAnrede.Controls.Add(Me.mBtnNav76)
        Me.mTpAnrede.Controls.Add(Me.mBtnNav78)
        Me.mTpAnrede.Controls.Add(Me.mGroupboxNewsletter)
        Me.mTpAnrede.Controls.Add(Me.mChkNewsletter)
        Me.mTpAnrede.Location = New System.Drawing.Point(4, 22)
        Me.mTpAnrede.Name = "mTpAnrede"
        Me.mTpAnrede.Padding = New System.Windows.Forms.Padding(3)
        Me.mTpAnrede.Size = New System.Drawing.Size(497, 315)
        Me.mTpAnrede.TabIndex = 4
        Me.mTpAnrede.Text = "Anrede"
        Me.mTpAnrede.ToolTipText = "Gibt die Optionen zum Newsletter an."
        Me.mTpAnrede.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.mLblAnredeKorrespondenz)
        Me.GroupBox7.Controls.Add(Me.mTxtAnredeKorrespondenz)
        Me.GroupBox7.Location = New System.Drawing.Point(28, 27)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(353, 86)
        Me.GroupBox7.TabIndex = 27
        Me.GroupBox7.TabStop = False
        '
        'mLblAnredeKorrespondenz
        '
        Me.mLblAnredeKorrespondenz.AutoSize = True
        Me.mLblAnredeKorrespondenz.Location = New System.Drawing.Point(7, 17)
        Me.mLblAnredeKorrespondenz.Name = "mLblAnredeKorrespondenz"
        Me.mLblAnredeKorrespondenz.Size = New System.Drawing.Size(130, 13)
        Me.mLblAnredeKorrespondenz.TabIndex = 3
        Me.mLblAnredeKorrespondenz.Text = "Anrede für Korrespondenz"
        '
        'mTxtAnredeKorrespondenz
        '
        Me.mTxtAnredeKorrespondenz.Location = New System.Drawing.Point(8, 33)
        Me.mTxtAnredeKorrespondenz.MaxLength = 80
        Me.mTxtAnredeKorrespondenz.Name = "mTxtAnredeKorrespondenz"
        Me.mTxtAnredeKorrespondenz.Size = New System.Drawing.Size(337, 20)
        Me.mTxtAnredeKorrespondenz.TabIndex = 2
        '
        'mBtnNav76
        '
        Me.mBtnNav76.Location = New System.Drawing.Point(28, 233)
        Me.mBtnNav76.Name = "mBtnNav76"
        Me.mBtnNav76.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav76.TabIndex = 26
        Me.mBtnNav76.Tag = "7-6"
        Me.mBtnNav76.Text = "<<"
        Me.mBtnNav76.UseVisualStyleBackColor = True
        '
        'mBtnNav78
        '
        Me.mBtnNav78.Location = New System.Drawing.Point(337, 233)
        Me.mBtnNav78.Name = "mBtnNav78"
        Me.mBtnNav78.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav78.TabIndex = 25
        Me.mBtnNav78.Tag = "7-8"
        Me.mBtnNav78.Text = ">>"
        Me.mBtnNav78.UseVisualStyleBackColor = True
        '
        'mGroupboxNewsletter
        '
        Me.mGroupboxNewsletter.Controls.Add(Me.mTxtNewsletterAnrede)
        Me.mGroupboxNewsletter.Controls.Add(Me.mLblNewsletterAnrede)
        Me.mGroupboxNewsletter.Location = New System.Drawing.Point(28, 148)
        Me.mGroupboxNewsletter.Name = "mGroupboxNewsletter"
        Me.mGroupboxNewsletter.Size = New System.Drawing.Size(353, 69)
        Me.mGroupboxNewsletter.TabIndex = 24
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
        Me.mChkNewsletter.Location = New System.Drawing.Point(28, 133)
        Me.mChkNewsletter.Name = "mChkNewsletter"
        Me.mChkNewsletter.Size = New System.Drawing.Size(110, 17)
        Me.mChkNewsletter.TabIndex = 23
        Me.mChkNewsletter.Text = "Newsletter-Option"
        Me.mChkNewsletter.UseVisualStyleBackColor = True
        '
        'mTpBemerkung
        '
        Me.mTpBemerkung.Controls.Add(Me.mBtnNav87)
        Me.mTpBemerkung.Controls.Add(Me.GroupBox4)
        Me.mTpBemerkung.Location = New System.Drawing.Point(4, 22)
        Me.mTpBemerkung.Name = "mTpBemerkung"
        Me.mTpBemerkung.Size = New System.Drawing.Size(497, 315)
        Me.mTpBemerkung.TabIndex = 3
        Me.mTpBemerkung.Text = "Bemerkung"
        Me.mTpBemerkung.ToolTipText = "Gibt interne Bemerkungen an."
        Me.mTpBemerkung.UseVisualStyleBackColor = True
        '
        'mBtnNav87
        '
        Me.mBtnNav87.Location = New System.Drawing.Point(28, 261)
        Me.mBtnNav87.Name = "mBtnNav87"
        Me.mBtnNav87.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav87.TabIndex = 27
        Me.mBtnNav87.Tag = "8-7"
        Me.mBtnNav87.Text = "<<"
        Me.mBtnNav87.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.mRtbBemerkung)
        Me.GroupBox4.Controls.Add(Me.mlblBemerkung)
        Me.GroupBox4.Location = New System.Drawing.Point(28, 28)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(412, 227)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'mRtbBemerkung
        '
        Me.mRtbBemerkung.Location = New System.Drawing.Point(23, 33)
        Me.mRtbBemerkung.Name = "mRtbBemerkung"
        Me.mRtbBemerkung.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.mRtbBemerkung.Size = New System.Drawing.Size(364, 167)
        Me.mRtbBemerkung.TabIndex = 25
        Me.mRtbBemerkung.Text = ""
        '
        'mlblBemerkung
        '
        Me.mlblBemerkung.AutoSize = True
        Me.mlblBemerkung.Location = New System.Drawing.Point(20, 16)
        Me.mlblBemerkung.Name = "mlblBemerkung"
        Me.mlblBemerkung.Size = New System.Drawing.Size(97, 13)
        Me.mlblBemerkung.TabIndex = 24
        Me.mlblBemerkung.Text = "Interne Bemerkung"
        '
        'mTpZahlungsoption
        '
        Me.mTpZahlungsoption.Controls.Add(Me.GroupBox8)
        Me.mTpZahlungsoption.Controls.Add(Me.mBtnNav54)
        Me.mTpZahlungsoption.Controls.Add(Me.mBtnNav56)
        Me.mTpZahlungsoption.Location = New System.Drawing.Point(4, 22)
        Me.mTpZahlungsoption.Name = "mTpZahlungsoption"
        Me.mTpZahlungsoption.Padding = New System.Windows.Forms.Padding(3)
        Me.mTpZahlungsoption.Size = New System.Drawing.Size(497, 315)
        Me.mTpZahlungsoption.TabIndex = 2
        Me.mTpZahlungsoption.Text = "Zahlungsoption"
        Me.mTpZahlungsoption.ToolTipText = "Gibt an, welche Zahlungsmodalitäten der Partner wünscht."
        Me.mTpZahlungsoption.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.mLblEinheitTage2)
        Me.GroupBox8.Controls.Add(Me.mlblEinheitProzent)
        Me.GroupBox8.Controls.Add(Me.mLblEinheitEuro)
        Me.GroupBox8.Controls.Add(Me.mlblEinheitTage)
        Me.GroupBox8.Controls.Add(Me.mCbLiefersperre)
        Me.GroupBox8.Controls.Add(Me.mLblKreditlimit)
        Me.GroupBox8.Controls.Add(Me.mTxtKreditlimit)
        Me.GroupBox8.Controls.Add(Me.mTxtSkonto)
        Me.GroupBox8.Controls.Add(Me.mLblSkonto)
        Me.GroupBox8.Controls.Add(Me.mLblSkontotage)
        Me.GroupBox8.Controls.Add(Me.mLblZahlungsziel)
        Me.GroupBox8.Controls.Add(Me.mTxtSkontotage)
        Me.GroupBox8.Controls.Add(Me.mTxtZahlungsziel)
        Me.GroupBox8.Controls.Add(Me.mLblRechnungsversand)
        Me.GroupBox8.Controls.Add(Me.mCbRechnungsversand)
        Me.GroupBox8.Location = New System.Drawing.Point(28, 28)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(371, 183)
        Me.GroupBox8.TabIndex = 25
        Me.GroupBox8.TabStop = False
        '
        'mLblEinheitTage2
        '
        Me.mLblEinheitTage2.AutoSize = True
        Me.mLblEinheitTage2.Location = New System.Drawing.Point(258, 121)
        Me.mLblEinheitTage2.Name = "mLblEinheitTage2"
        Me.mLblEinheitTage2.Size = New System.Drawing.Size(32, 13)
        Me.mLblEinheitTage2.TabIndex = 44
        Me.mLblEinheitTage2.Text = "Tage"
        '
        'mlblEinheitProzent
        '
        Me.mlblEinheitProzent.AutoSize = True
        Me.mlblEinheitProzent.Location = New System.Drawing.Point(258, 95)
        Me.mlblEinheitProzent.Name = "mlblEinheitProzent"
        Me.mlblEinheitProzent.Size = New System.Drawing.Size(15, 13)
        Me.mlblEinheitProzent.TabIndex = 43
        Me.mlblEinheitProzent.Text = "%"
        '
        'mLblEinheitEuro
        '
        Me.mLblEinheitEuro.AutoSize = True
        Me.mLblEinheitEuro.Location = New System.Drawing.Point(258, 71)
        Me.mLblEinheitEuro.Name = "mLblEinheitEuro"
        Me.mLblEinheitEuro.Size = New System.Drawing.Size(29, 13)
        Me.mLblEinheitEuro.TabIndex = 42
        Me.mLblEinheitEuro.Text = "Euro"
        '
        'mlblEinheitTage
        '
        Me.mlblEinheitTage.AutoSize = True
        Me.mlblEinheitTage.Location = New System.Drawing.Point(258, 46)
        Me.mlblEinheitTage.Name = "mlblEinheitTage"
        Me.mlblEinheitTage.Size = New System.Drawing.Size(32, 13)
        Me.mlblEinheitTage.TabIndex = 41
        Me.mlblEinheitTage.Text = "Tage"
        '
        'mCbLiefersperre
        '
        Me.mCbLiefersperre.AutoSize = True
        Me.mCbLiefersperre.Location = New System.Drawing.Point(140, 145)
        Me.mCbLiefersperre.Name = "mCbLiefersperre"
        Me.mCbLiefersperre.Size = New System.Drawing.Size(81, 17)
        Me.mCbLiefersperre.TabIndex = 40
        Me.mCbLiefersperre.Text = "Liefersperre"
        Me.mCbLiefersperre.UseVisualStyleBackColor = True
        '
        'mLblKreditlimit
        '
        Me.mLblKreditlimit.AutoSize = True
        Me.mLblKreditlimit.Location = New System.Drawing.Point(60, 74)
        Me.mLblKreditlimit.Name = "mLblKreditlimit"
        Me.mLblKreditlimit.Size = New System.Drawing.Size(51, 13)
        Me.mLblKreditlimit.TabIndex = 39
        Me.mLblKreditlimit.Text = "Kreditlimit"
        '
        'mTxtKreditlimit
        '
        Me.mTxtKreditlimit.Location = New System.Drawing.Point(140, 71)
        Me.mTxtKreditlimit.Name = "mTxtKreditlimit"
        Me.mTxtKreditlimit.Size = New System.Drawing.Size(111, 20)
        Me.mTxtKreditlimit.TabIndex = 38
        '
        'mTxtSkonto
        '
        Me.mTxtSkonto.Location = New System.Drawing.Point(140, 95)
        Me.mTxtSkonto.Name = "mTxtSkonto"
        Me.mTxtSkonto.Size = New System.Drawing.Size(111, 20)
        Me.mTxtSkonto.TabIndex = 37
        '
        'mLblSkonto
        '
        Me.mLblSkonto.AutoSize = True
        Me.mLblSkonto.Location = New System.Drawing.Point(60, 96)
        Me.mLblSkonto.Name = "mLblSkonto"
        Me.mLblSkonto.Size = New System.Drawing.Size(41, 13)
        Me.mLblSkonto.TabIndex = 36
        Me.mLblSkonto.Text = "Skonto"
        '
        'mLblSkontotage
        '
        Me.mLblSkontotage.AutoSize = True
        Me.mLblSkontotage.Location = New System.Drawing.Point(61, 124)
        Me.mLblSkontotage.Name = "mLblSkontotage"
        Me.mLblSkontotage.Size = New System.Drawing.Size(62, 13)
        Me.mLblSkontotage.TabIndex = 34
        Me.mLblSkontotage.Text = "Skontotage"
        '
        'mLblZahlungsziel
        '
        Me.mLblZahlungsziel.AutoSize = True
        Me.mLblZahlungsziel.Location = New System.Drawing.Point(59, 49)
        Me.mLblZahlungsziel.Name = "mLblZahlungsziel"
        Me.mLblZahlungsziel.Size = New System.Drawing.Size(66, 13)
        Me.mLblZahlungsziel.TabIndex = 33
        Me.mLblZahlungsziel.Text = "Zahlungsziel"
        '
        'mTxtSkontotage
        '
        Me.mTxtSkontotage.Location = New System.Drawing.Point(140, 121)
        Me.mTxtSkontotage.Name = "mTxtSkontotage"
        Me.mTxtSkontotage.Size = New System.Drawing.Size(111, 20)
        Me.mTxtSkontotage.TabIndex = 31
        '
        'mTxtZahlungsziel
        '
        Me.mTxtZahlungsziel.Location = New System.Drawing.Point(140, 46)
        Me.mTxtZahlungsziel.Name = "mTxtZahlungsziel"
        Me.mTxtZahlungsziel.Size = New System.Drawing.Size(111, 20)
        Me.mTxtZahlungsziel.TabIndex = 30
        '
        'mLblRechnungsversand
        '
        Me.mLblRechnungsversand.AutoSize = True
        Me.mLblRechnungsversand.Location = New System.Drawing.Point(19, 19)
        Me.mLblRechnungsversand.Name = "mLblRechnungsversand"
        Me.mLblRechnungsversand.Size = New System.Drawing.Size(100, 13)
        Me.mLblRechnungsversand.TabIndex = 1
        Me.mLblRechnungsversand.Text = "Rechnungsversand"
        '
        'mCbRechnungsversand
        '
        Me.mCbRechnungsversand.FormattingEnabled = True
        Me.mCbRechnungsversand.Location = New System.Drawing.Point(140, 19)
        Me.mCbRechnungsversand.Name = "mCbRechnungsversand"
        Me.mCbRechnungsversand.Size = New System.Drawing.Size(111, 21)
        Me.mCbRechnungsversand.TabIndex = 0
        '
        'mBtnNav54
        '
        Me.mBtnNav54.Location = New System.Drawing.Point(41, 217)
        Me.mBtnNav54.Name = "mBtnNav54"
        Me.mBtnNav54.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav54.TabIndex = 24
        Me.mBtnNav54.Tag = "5-4"
        Me.mBtnNav54.Text = "<<"
        Me.mBtnNav54.UseVisualStyleBackColor = True
        '
        'mBtnNav56
        '
        Me.mBtnNav56.Location = New System.Drawing.Point(321, 217)
        Me.mBtnNav56.Name = "mBtnNav56"
        Me.mBtnNav56.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav56.TabIndex = 23
        Me.mBtnNav56.Tag = "5-6"
        Me.mBtnNav56.Text = ">>"
        Me.mBtnNav56.UseVisualStyleBackColor = True
        '
        'mTpBankverbindung
        '
        Me.mTpBankverbindung.Controls.Add(Me.mBtnNav43)
        Me.mTpBankverbindung.Controls.Add(Me.mBtnNav45)
        Me.mTpBankverbindung.Controls.Add(Me.GroupBox5)
        Me.mTpBankverbindung.Controls.Add(Me.GroupBox3)
        Me.mTpBankverbindung.Location = New System.Drawing.Point(4, 22)
        Me.mTpBankverbindung.Name = "mTpBankverbindung"
        Me.mTpBankverbindung.Padding = New System.Windows.Forms.Padding(3)
        Me.mTpBankverbindung.Size = New System.Drawing.Size(497, 315)
        Me.mTpBankverbindung.TabIndex = 1
        Me.mTpBankverbindung.Text = "Bankverbindung"
        Me.mTpBankverbindung.ToolTipText = "Gibt die aktuelle Bankverbindung an."
        Me.mTpBankverbindung.UseVisualStyleBackColor = True
        '
        'mBtnNav43
        '
        Me.mBtnNav43.Location = New System.Drawing.Point(28, 193)
        Me.mBtnNav43.Name = "mBtnNav43"
        Me.mBtnNav43.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav43.TabIndex = 24
        Me.mBtnNav43.Tag = "4-3"
        Me.mBtnNav43.Text = "<<"
        Me.mBtnNav43.UseVisualStyleBackColor = True
        '
        'mBtnNav45
        '
        Me.mBtnNav45.Location = New System.Drawing.Point(308, 193)
        Me.mBtnNav45.Name = "mBtnNav45"
        Me.mBtnNav45.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav45.TabIndex = 23
        Me.mBtnNav45.Tag = "4-5"
        Me.mBtnNav45.Text = ">>"
        Me.mBtnNav45.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.mTxtBankIban)
        Me.GroupBox5.Controls.Add(Me.mTxtBankBlz)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.mLblBankbez)
        Me.GroupBox5.Controls.Add(Me.mTxtBankkontoinhaber)
        Me.GroupBox5.Controls.Add(Me.mTxtBankKontonummer)
        Me.GroupBox5.Controls.Add(Me.mTxtBankbez)
        Me.GroupBox5.Location = New System.Drawing.Point(28, 28)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(324, 159)
        Me.GroupBox5.TabIndex = 21
        Me.GroupBox5.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Iban"
        '
        'mTxtBankIban
        '
        Me.mTxtBankIban.Location = New System.Drawing.Point(96, 44)
        Me.mTxtBankIban.Name = "mTxtBankIban"
        Me.mTxtBankIban.Size = New System.Drawing.Size(207, 20)
        Me.mTxtBankIban.TabIndex = 28
        '
        'mTxtBankBlz
        '
        Me.mTxtBankBlz.Location = New System.Drawing.Point(96, 68)
        Me.mTxtBankBlz.Name = "mTxtBankBlz"
        Me.mTxtBankBlz.Size = New System.Drawing.Size(207, 20)
        Me.mTxtBankBlz.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "BLZ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Kontoinh."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Kontonr."
        '
        'mLblBankbez
        '
        Me.mLblBankbez.AutoSize = True
        Me.mLblBankbez.Location = New System.Drawing.Point(15, 22)
        Me.mLblBankbez.Name = "mLblBankbez"
        Me.mLblBankbez.Size = New System.Drawing.Size(52, 13)
        Me.mLblBankbez.TabIndex = 23
        Me.mLblBankbez.Text = "Bankbez."
        '
        'mTxtBankkontoinhaber
        '
        Me.mTxtBankkontoinhaber.Location = New System.Drawing.Point(96, 120)
        Me.mTxtBankkontoinhaber.Name = "mTxtBankkontoinhaber"
        Me.mTxtBankkontoinhaber.Size = New System.Drawing.Size(207, 20)
        Me.mTxtBankkontoinhaber.TabIndex = 22
        '
        'mTxtBankKontonummer
        '
        Me.mTxtBankKontonummer.Location = New System.Drawing.Point(96, 94)
        Me.mTxtBankKontonummer.Name = "mTxtBankKontonummer"
        Me.mTxtBankKontonummer.Size = New System.Drawing.Size(207, 20)
        Me.mTxtBankKontonummer.TabIndex = 21
        '
        'mTxtBankbez
        '
        Me.mTxtBankbez.Location = New System.Drawing.Point(96, 19)
        Me.mTxtBankbez.Name = "mTxtBankbez"
        Me.mTxtBankbez.Size = New System.Drawing.Size(207, 20)
        Me.mTxtBankbez.TabIndex = 20
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.mLblIban)
        Me.GroupBox3.Controls.Add(Me.mLblBlz)
        Me.GroupBox3.Controls.Add(Me.mLblKontoinhaber)
        Me.GroupBox3.Controls.Add(Me.mLblKto)
        Me.GroupBox3.Controls.Add(Me.mLblBankname)
        Me.GroupBox3.Controls.Add(Me.mTxtBankname)
        Me.GroupBox3.Location = New System.Drawing.Point(28, 28)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(324, 159)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        '
        'mLblIban
        '
        Me.mLblIban.AutoSize = True
        Me.mLblIban.Location = New System.Drawing.Point(16, 47)
        Me.mLblIban.Name = "mLblIban"
        Me.mLblIban.Size = New System.Drawing.Size(28, 13)
        Me.mLblIban.TabIndex = 29
        Me.mLblIban.Text = "Iban"
        '
        'mLblBlz
        '
        Me.mLblBlz.AutoSize = True
        Me.mLblBlz.Location = New System.Drawing.Point(16, 69)
        Me.mLblBlz.Name = "mLblBlz"
        Me.mLblBlz.Size = New System.Drawing.Size(27, 13)
        Me.mLblBlz.TabIndex = 26
        Me.mLblBlz.Text = "BLZ"
        '
        'mLblKontoinhaber
        '
        Me.mLblKontoinhaber.AutoSize = True
        Me.mLblKontoinhaber.Location = New System.Drawing.Point(16, 123)
        Me.mLblKontoinhaber.Name = "mLblKontoinhaber"
        Me.mLblKontoinhaber.Size = New System.Drawing.Size(52, 13)
        Me.mLblKontoinhaber.TabIndex = 25
        Me.mLblKontoinhaber.Text = "Kontoinh."
        '
        'mLblKto
        '
        Me.mLblKto.AutoSize = True
        Me.mLblKto.Location = New System.Drawing.Point(17, 97)
        Me.mLblKto.Name = "mLblKto"
        Me.mLblKto.Size = New System.Drawing.Size(47, 13)
        Me.mLblKto.TabIndex = 24
        Me.mLblKto.Text = "Kontonr."
        '
        'mLblBankname
        '
        Me.mLblBankname.AutoSize = True
        Me.mLblBankname.Location = New System.Drawing.Point(15, 22)
        Me.mLblBankname.Name = "mLblBankname"
        Me.mLblBankname.Size = New System.Drawing.Size(52, 13)
        Me.mLblBankname.TabIndex = 23
        Me.mLblBankname.Text = "Bankbez."
        '
        'mTxtBankname
        '
        Me.mTxtBankname.Location = New System.Drawing.Point(0, 0)
        Me.mTxtBankname.Name = "mTxtBankname"
        Me.mTxtBankname.Size = New System.Drawing.Size(100, 20)
        Me.mTxtBankname.TabIndex = 30
        '
        'mTpAnschrift
        '
        Me.mTpAnschrift.Controls.Add(Me.mBtnNav21)
        Me.mTpAnschrift.Controls.Add(Me.mBtnNav23)
        Me.mTpAnschrift.Controls.Add(Me.mGrbKundendaten)
        Me.mTpAnschrift.Location = New System.Drawing.Point(4, 22)
        Me.mTpAnschrift.Name = "mTpAnschrift"
        Me.mTpAnschrift.Padding = New System.Windows.Forms.Padding(3)
        Me.mTpAnschrift.Size = New System.Drawing.Size(497, 315)
        Me.mTpAnschrift.TabIndex = 0
        Me.mTpAnschrift.Text = "Anschrift"
        Me.mTpAnschrift.ToolTipText = "Gibt die Anschrift des Partners an."
        Me.mTpAnschrift.UseVisualStyleBackColor = True
        '
        'mBtnNav21
        '
        Me.mBtnNav21.Location = New System.Drawing.Point(28, 260)
        Me.mBtnNav21.Name = "mBtnNav21"
        Me.mBtnNav21.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav21.TabIndex = 3
        Me.mBtnNav21.Tag = "2-1"
        Me.mBtnNav21.Text = "<<"
        Me.mBtnNav21.UseVisualStyleBackColor = True
        '
        'mBtnNav23
        '
        Me.mBtnNav23.Location = New System.Drawing.Point(404, 260)
        Me.mBtnNav23.Name = "mBtnNav23"
        Me.mBtnNav23.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav23.TabIndex = 2
        Me.mBtnNav23.Tag = "2-3"
        Me.mBtnNav23.Text = ">>"
        Me.mBtnNav23.UseVisualStyleBackColor = True
        '
        'mGrbKundendaten
        '
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline7)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline6)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline5)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline4)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline3)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline2)
        Me.mGrbKundendaten.Controls.Add(Me.mLblAnschrift)
        Me.mGrbKundendaten.Controls.Add(Me.mTxtAdressline1)
        Me.mGrbKundendaten.Location = New System.Drawing.Point(28, 28)
        Me.mGrbKundendaten.Name = "mGrbKundendaten"
        Me.mGrbKundendaten.Size = New System.Drawing.Size(420, 226)
        Me.mGrbKundendaten.TabIndex = 1
        Me.mGrbKundendaten.TabStop = False
        '
        'mTxtAdressline7
        '
        Me.mTxtAdressline7.Location = New System.Drawing.Point(97, 186)
        Me.mTxtAdressline7.Name = "mTxtAdressline7"
        Me.mTxtAdressline7.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline7.TabIndex = 19
        '
        'mTxtAdressline6
        '
        Me.mTxtAdressline6.Location = New System.Drawing.Point(97, 160)
        Me.mTxtAdressline6.Name = "mTxtAdressline6"
        Me.mTxtAdressline6.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline6.TabIndex = 18
        '
        'mTxtAdressline5
        '
        Me.mTxtAdressline5.Location = New System.Drawing.Point(97, 134)
        Me.mTxtAdressline5.Name = "mTxtAdressline5"
        Me.mTxtAdressline5.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline5.TabIndex = 17
        '
        'mTxtAdressline4
        '
        Me.mTxtAdressline4.Location = New System.Drawing.Point(97, 108)
        Me.mTxtAdressline4.Name = "mTxtAdressline4"
        Me.mTxtAdressline4.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline4.TabIndex = 16
        '
        'mTxtAdressline3
        '
        Me.mTxtAdressline3.Location = New System.Drawing.Point(97, 82)
        Me.mTxtAdressline3.Name = "mTxtAdressline3"
        Me.mTxtAdressline3.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline3.TabIndex = 15
        '
        'mTxtAdressline2
        '
        Me.mTxtAdressline2.Location = New System.Drawing.Point(97, 56)
        Me.mTxtAdressline2.Name = "mTxtAdressline2"
        Me.mTxtAdressline2.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline2.TabIndex = 14
        '
        'mLblAnschrift
        '
        Me.mLblAnschrift.AutoSize = True
        Me.mLblAnschrift.Location = New System.Drawing.Point(16, 33)
        Me.mLblAnschrift.Name = "mLblAnschrift"
        Me.mLblAnschrift.Size = New System.Drawing.Size(48, 13)
        Me.mLblAnschrift.TabIndex = 10
        Me.mLblAnschrift.Text = "Anschrift"
        '
        'mTxtAdressline1
        '
        Me.mTxtAdressline1.Location = New System.Drawing.Point(97, 30)
        Me.mTxtAdressline1.Name = "mTxtAdressline1"
        Me.mTxtAdressline1.Size = New System.Drawing.Size(275, 20)
        Me.mTxtAdressline1.TabIndex = 1
        '
        'mTcPartner
        '
        Me.mTcPartner.Controls.Add(Me.mTpAllgemein)
        Me.mTcPartner.Controls.Add(Me.mTpAnschrift)
        Me.mTcPartner.Controls.Add(Me.mTpKontakt)
        Me.mTcPartner.Controls.Add(Me.mTpBankverbindung)
        Me.mTcPartner.Controls.Add(Me.mTpZahlungsoption)
        Me.mTcPartner.Controls.Add(Me.mTpLogin)
        Me.mTcPartner.Controls.Add(Me.mTpAnrede)
        Me.mTcPartner.Controls.Add(Me.mTpBemerkung)
        Me.mTcPartner.Location = New System.Drawing.Point(23, 43)
        Me.mTcPartner.Name = "mTcPartner"
        Me.mTcPartner.SelectedIndex = 0
        Me.mTcPartner.ShowToolTips = True
        Me.mTcPartner.Size = New System.Drawing.Size(505, 341)
        Me.mTcPartner.TabIndex = 0
        '
        'mTpAllgemein
        '
        Me.mTpAllgemein.Controls.Add(Me.mBtnNav12)
        Me.mTpAllgemein.Controls.Add(Me.GroupBox2)
        Me.mTpAllgemein.Location = New System.Drawing.Point(4, 22)
        Me.mTpAllgemein.Name = "mTpAllgemein"
        Me.mTpAllgemein.Size = New System.Drawing.Size(497, 315)
        Me.mTpAllgemein.TabIndex = 6
        Me.mTpAllgemein.Text = "Allgemein"
        Me.mTpAllgemein.ToolTipText = "Gibt allgemeine Partnerdaten an."
        Me.mTpAllgemein.UseVisualStyleBackColor = True
        '
        'mBtnNav12
        '
        Me.mBtnNav12.Location = New System.Drawing.Point(303, 259)
        Me.mBtnNav12.Name = "mBtnNav12"
        Me.mBtnNav12.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav12.TabIndex = 1
        Me.mBtnNav12.Tag = "1-2"
        Me.mBtnNav12.Text = ">>"
        Me.mBtnNav12.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.mDtpGeburtstag)
        Me.GroupBox2.Controls.Add(Me.mLblGeburtstag)
        Me.GroupBox2.Controls.Add(Me.mLblKontaktname)
        Me.GroupBox2.Controls.Add(Me.mTxtKontaktname)
        Me.GroupBox2.Controls.Add(Me.mLblFirma)
        Me.GroupBox2.Controls.Add(Me.mTxtFirma)
        Me.GroupBox2.Controls.Add(Me.mLblFremdnummer)
        Me.GroupBox2.Controls.Add(Me.mTxtFremdnummer)
        Me.GroupBox2.Controls.Add(Me.mLblMatch2)
        Me.GroupBox2.Controls.Add(Me.mTxtMatch2)
        Me.GroupBox2.Controls.Add(Me.mLblMatch1)
        Me.GroupBox2.Controls.Add(Me.mTxtMatch1)
        Me.GroupBox2.Controls.Add(Me.mLblKdnr)
        Me.GroupBox2.Controls.Add(Me.mTxtKdnr)
        Me.GroupBox2.Location = New System.Drawing.Point(28, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(320, 214)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'mDtpGeburtstag
        '
        Me.mDtpGeburtstag.Location = New System.Drawing.Point(97, 174)
        Me.mDtpGeburtstag.Name = "mDtpGeburtstag"
        Me.mDtpGeburtstag.Size = New System.Drawing.Size(200, 20)
        Me.mDtpGeburtstag.TabIndex = 24
        '
        'mLblGeburtstag
        '
        Me.mLblGeburtstag.AutoSize = True
        Me.mLblGeburtstag.Location = New System.Drawing.Point(16, 178)
        Me.mLblGeburtstag.Name = "mLblGeburtstag"
        Me.mLblGeburtstag.Size = New System.Drawing.Size(59, 13)
        Me.mLblGeburtstag.TabIndex = 23
        Me.mLblGeburtstag.Text = "Geburtstag"
        '
        'mLblKontaktname
        '
        Me.mLblKontaktname.AutoSize = True
        Me.mLblKontaktname.Location = New System.Drawing.Point(16, 153)
        Me.mLblKontaktname.Name = "mLblKontaktname"
        Me.mLblKontaktname.Size = New System.Drawing.Size(44, 13)
        Me.mLblKontaktname.TabIndex = 21
        Me.mLblKontaktname.Text = "Kontakt"
        '
        'mTxtKontaktname
        '
        Me.mTxtKontaktname.Location = New System.Drawing.Point(97, 147)
        Me.mTxtKontaktname.Name = "mTxtKontaktname"
        Me.mTxtKontaktname.Size = New System.Drawing.Size(207, 20)
        Me.mTxtKontaktname.TabIndex = 20
        '
        'mLblFirma
        '
        Me.mLblFirma.AutoSize = True
        Me.mLblFirma.Location = New System.Drawing.Point(16, 130)
        Me.mLblFirma.Name = "mLblFirma"
        Me.mLblFirma.Size = New System.Drawing.Size(32, 13)
        Me.mLblFirma.TabIndex = 19
        Me.mLblFirma.Text = "Firma"
        '
        'mTxtFirma
        '
        Me.mTxtFirma.Location = New System.Drawing.Point(97, 124)
        Me.mTxtFirma.Name = "mTxtFirma"
        Me.mTxtFirma.Size = New System.Drawing.Size(207, 20)
        Me.mTxtFirma.TabIndex = 18
        '
        'mLblFremdnummer
        '
        Me.mLblFremdnummer.AutoSize = True
        Me.mLblFremdnummer.Location = New System.Drawing.Point(16, 56)
        Me.mLblFremdnummer.Name = "mLblFremdnummer"
        Me.mLblFremdnummer.Size = New System.Drawing.Size(73, 13)
        Me.mLblFremdnummer.TabIndex = 17
        Me.mLblFremdnummer.Text = "Fremdnummer"
        '
        'mTxtFremdnummer
        '
        Me.mTxtFremdnummer.Location = New System.Drawing.Point(97, 50)
        Me.mTxtFremdnummer.Name = "mTxtFremdnummer"
        Me.mTxtFremdnummer.Size = New System.Drawing.Size(207, 20)
        Me.mTxtFremdnummer.TabIndex = 16
        '
        'mLblMatch2
        '
        Me.mLblMatch2.AutoSize = True
        Me.mLblMatch2.Location = New System.Drawing.Point(16, 105)
        Me.mLblMatch2.Name = "mLblMatch2"
        Me.mLblMatch2.Size = New System.Drawing.Size(43, 13)
        Me.mLblMatch2.TabIndex = 15
        Me.mLblMatch2.Text = "Match2"
        '
        'mTxtMatch2
        '
        Me.mTxtMatch2.Location = New System.Drawing.Point(97, 99)
        Me.mTxtMatch2.Name = "mTxtMatch2"
        Me.mTxtMatch2.Size = New System.Drawing.Size(207, 20)
        Me.mTxtMatch2.TabIndex = 14
        '
        'mLblMatch1
        '
        Me.mLblMatch1.AutoSize = True
        Me.mLblMatch1.Location = New System.Drawing.Point(16, 81)
        Me.mLblMatch1.Name = "mLblMatch1"
        Me.mLblMatch1.Size = New System.Drawing.Size(43, 13)
        Me.mLblMatch1.TabIndex = 13
        Me.mLblMatch1.Text = "Match1"
        '
        'mTxtMatch1
        '
        Me.mTxtMatch1.Location = New System.Drawing.Point(97, 75)
        Me.mTxtMatch1.Name = "mTxtMatch1"
        Me.mTxtMatch1.Size = New System.Drawing.Size(207, 20)
        Me.mTxtMatch1.TabIndex = 12
        '
        'mLblKdnr
        '
        Me.mLblKdnr.AutoSize = True
        Me.mLblKdnr.Location = New System.Drawing.Point(16, 31)
        Me.mLblKdnr.Name = "mLblKdnr"
        Me.mLblKdnr.Size = New System.Drawing.Size(62, 13)
        Me.mLblKdnr.TabIndex = 11
        Me.mLblKdnr.Text = "Kd-Nummer"
        '
        'mTxtKdnr
        '
        Me.mTxtKdnr.Location = New System.Drawing.Point(97, 25)
        Me.mTxtKdnr.Name = "mTxtKdnr"
        Me.mTxtKdnr.Size = New System.Drawing.Size(207, 20)
        Me.mTxtKdnr.TabIndex = 10
        '
        'mTpKontakt
        '
        Me.mTpKontakt.Controls.Add(Me.mBtnNav32)
        Me.mTpKontakt.Controls.Add(Me.mBtnNav34)
        Me.mTpKontakt.Controls.Add(Me.GroupBox1)
        Me.mTpKontakt.Location = New System.Drawing.Point(4, 22)
        Me.mTpKontakt.Name = "mTpKontakt"
        Me.mTpKontakt.Padding = New System.Windows.Forms.Padding(3)
        Me.mTpKontakt.Size = New System.Drawing.Size(497, 315)
        Me.mTpKontakt.TabIndex = 5
        Me.mTpKontakt.Text = "Kontakt"
        Me.mTpKontakt.ToolTipText = "Gibt die Kontaktwege an."
        Me.mTpKontakt.UseVisualStyleBackColor = True
        '
        'mBtnNav32
        '
        Me.mBtnNav32.Location = New System.Drawing.Point(28, 184)
        Me.mBtnNav32.Name = "mBtnNav32"
        Me.mBtnNav32.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav32.TabIndex = 22
        Me.mBtnNav32.Tag = "3-2"
        Me.mBtnNav32.Text = "<<"
        Me.mBtnNav32.UseVisualStyleBackColor = True
        '
        'mBtnNav34
        '
        Me.mBtnNav34.Location = New System.Drawing.Point(333, 184)
        Me.mBtnNav34.Name = "mBtnNav34"
        Me.mBtnNav34.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav34.TabIndex = 21
        Me.mBtnNav34.Tag = "3-4"
        Me.mBtnNav34.Text = ">>"
        Me.mBtnNav34.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.mBtnSendMail)
        Me.GroupBox1.Controls.Add(Me.mTxtMobil)
        Me.GroupBox1.Controls.Add(Me.mLblMobil)
        Me.GroupBox1.Controls.Add(Me.mLblMail)
        Me.GroupBox1.Controls.Add(Me.mLblFax)
        Me.GroupBox1.Controls.Add(Me.mLblTelefon)
        Me.GroupBox1.Controls.Add(Me.mTxtMail)
        Me.GroupBox1.Controls.Add(Me.mTxtFax)
        Me.GroupBox1.Controls.Add(Me.mTxtTelefon)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(349, 144)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        '
        'mBtnSendMail
        '
        Me.mBtnSendMail.Location = New System.Drawing.Point(310, 94)
        Me.mBtnSendMail.Name = "mBtnSendMail"
        Me.mBtnSendMail.Size = New System.Drawing.Size(27, 23)
        Me.mBtnSendMail.TabIndex = 28
        Me.mBtnSendMail.UseVisualStyleBackColor = True
        '
        'mTxtMobil
        '
        Me.mTxtMobil.Location = New System.Drawing.Point(96, 44)
        Me.mTxtMobil.Name = "mTxtMobil"
        Me.mTxtMobil.Size = New System.Drawing.Size(207, 20)
        Me.mTxtMobil.TabIndex = 27
        '
        'mLblMobil
        '
        Me.mLblMobil.AutoSize = True
        Me.mLblMobil.Location = New System.Drawing.Point(16, 45)
        Me.mLblMobil.Name = "mLblMobil"
        Me.mLblMobil.Size = New System.Drawing.Size(32, 13)
        Me.mLblMobil.TabIndex = 26
        Me.mLblMobil.Text = "Mobil"
        '
        'mLblMail
        '
        Me.mLblMail.AutoSize = True
        Me.mLblMail.Location = New System.Drawing.Point(16, 97)
        Me.mLblMail.Name = "mLblMail"
        Me.mLblMail.Size = New System.Drawing.Size(36, 13)
        Me.mLblMail.TabIndex = 25
        Me.mLblMail.Text = "E-Mail"
        '
        'mLblFax
        '
        Me.mLblFax.AutoSize = True
        Me.mLblFax.Location = New System.Drawing.Point(17, 71)
        Me.mLblFax.Name = "mLblFax"
        Me.mLblFax.Size = New System.Drawing.Size(24, 13)
        Me.mLblFax.TabIndex = 24
        Me.mLblFax.Text = "Fax"
        '
        'mLblTelefon
        '
        Me.mLblTelefon.AutoSize = True
        Me.mLblTelefon.Location = New System.Drawing.Point(15, 22)
        Me.mLblTelefon.Name = "mLblTelefon"
        Me.mLblTelefon.Size = New System.Drawing.Size(43, 13)
        Me.mLblTelefon.TabIndex = 23
        Me.mLblTelefon.Text = "Telefon"
        '
        'mTxtMail
        '
        Me.mTxtMail.Location = New System.Drawing.Point(96, 94)
        Me.mTxtMail.Name = "mTxtMail"
        Me.mTxtMail.Size = New System.Drawing.Size(207, 20)
        Me.mTxtMail.TabIndex = 22
        '
        'mTxtFax
        '
        Me.mTxtFax.Location = New System.Drawing.Point(96, 68)
        Me.mTxtFax.Name = "mTxtFax"
        Me.mTxtFax.Size = New System.Drawing.Size(207, 20)
        Me.mTxtFax.TabIndex = 21
        '
        'mTxtTelefon
        '
        Me.mTxtTelefon.Location = New System.Drawing.Point(96, 19)
        Me.mTxtTelefon.Name = "mTxtTelefon"
        Me.mTxtTelefon.Size = New System.Drawing.Size(207, 20)
        Me.mTxtTelefon.TabIndex = 20
        '
        'mTpLogin
        '
        Me.mTpLogin.Controls.Add(Me.mBtnNav65)
        Me.mTpLogin.Controls.Add(Me.mBtnNav67)
        Me.mTpLogin.Controls.Add(Me.GroupBox6)
        Me.mTpLogin.Location = New System.Drawing.Point(4, 22)
        Me.mTpLogin.Name = "mTpLogin"
        Me.mTpLogin.Size = New System.Drawing.Size(497, 315)
        Me.mTpLogin.TabIndex = 7
        Me.mTpLogin.Text = "Login"
        Me.mTpLogin.ToolTipText = "Gibt an, mit welchen Zugangsdaten sich der Partner einloggen kann."
        Me.mTpLogin.UseVisualStyleBackColor = True
        '
        'mBtnNav65
        '
        Me.mBtnNav65.Location = New System.Drawing.Point(28, 137)
        Me.mBtnNav65.Name = "mBtnNav65"
        Me.mBtnNav65.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav65.TabIndex = 24
        Me.mBtnNav65.Tag = "6-5"
        Me.mBtnNav65.Text = "<<"
        Me.mBtnNav65.UseVisualStyleBackColor = True
        '
        'mBtnNav67
        '
        Me.mBtnNav67.Location = New System.Drawing.Point(308, 137)
        Me.mBtnNav67.Name = "mBtnNav67"
        Me.mBtnNav67.Size = New System.Drawing.Size(44, 23)
        Me.mBtnNav67.TabIndex = 23
        Me.mBtnNav67.Tag = "6-7"
        Me.mBtnNav67.Text = ">>"
        Me.mBtnNav67.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.mLblLoginPassword)
        Me.GroupBox6.Controls.Add(Me.mTxtLoginPassword)
        Me.GroupBox6.Controls.Add(Me.mLblLoginUsername)
        Me.GroupBox6.Controls.Add(Me.mTxtLoginUsername)
        Me.GroupBox6.Location = New System.Drawing.Point(28, 28)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(324, 93)
        Me.GroupBox6.TabIndex = 22
        Me.GroupBox6.TabStop = False
        '
        'mLblLoginPassword
        '
        Me.mLblLoginPassword.AutoSize = True
        Me.mLblLoginPassword.Location = New System.Drawing.Point(16, 47)
        Me.mLblLoginPassword.Name = "mLblLoginPassword"
        Me.mLblLoginPassword.Size = New System.Drawing.Size(50, 13)
        Me.mLblLoginPassword.TabIndex = 29
        Me.mLblLoginPassword.Text = "Passwort"
        '
        'mTxtLoginPassword
        '
        Me.mTxtLoginPassword.Location = New System.Drawing.Point(96, 44)
        Me.mTxtLoginPassword.Name = "mTxtLoginPassword"
        Me.mTxtLoginPassword.Size = New System.Drawing.Size(207, 20)
        Me.mTxtLoginPassword.TabIndex = 28
        '
        'mLblLoginUsername
        '
        Me.mLblLoginUsername.AutoSize = True
        Me.mLblLoginUsername.Location = New System.Drawing.Point(15, 22)
        Me.mLblLoginUsername.Name = "mLblLoginUsername"
        Me.mLblLoginUsername.Size = New System.Drawing.Size(75, 13)
        Me.mLblLoginUsername.TabIndex = 23
        Me.mLblLoginUsername.Text = "Benutzername"
        '
        'mTxtLoginUsername
        '
        Me.mTxtLoginUsername.Location = New System.Drawing.Point(96, 19)
        Me.mTxtLoginUsername.Name = "mTxtLoginUsername"
        Me.mTxtLoginUsername.Size = New System.Drawing.Size(207, 20)
        Me.mTxtLoginUsername.TabIndex = 20
        '
        'mLbShortPartnerInfo
        '
        Me.mLbShortPartnerInfo.AutoSize = True
        Me.mLbShortPartnerInfo.Location = New System.Drawing.Point(23, 13)
        Me.mLbShortPartnerInfo.Name = "mLbShortPartnerInfo"
        Me.mLbShortPartnerInfo.Size = New System.Drawing.Size(104, 13)
        Me.mLbShortPartnerInfo.TabIndex = 3
        Me.mLbShortPartnerInfo.Text = "mLbShortPartnerInfo"
        '
        'frmPartnerNeu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 458)
        Me.Controls.Add(Me.mLbShortPartnerInfo)
        Me.Controls.Add(Me.mBtnClose)
        Me.Controls.Add(Me.mBtnSaveAndClose)
        Me.Controls.Add(Me.mTcPartner)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPartnerNeu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmPartnerNeu"
        Me.mTpAnrede.ResumeLayout(False)
        Me.mTpAnrede.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.mGroupboxNewsletter.ResumeLayout(False)
        Me.mGroupboxNewsletter.PerformLayout()
        Me.mTpBemerkung.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.mTpZahlungsoption.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.mTpBankverbindung.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.mTpAnschrift.ResumeLayout(False)
        Me.mGrbKundendaten.ResumeLayout(False)
        Me.mGrbKundendaten.PerformLayout()
        Me.mTcPartner.ResumeLayout(False)
        Me.mTpAllgemein.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.mTpKontakt.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.mTpLogin.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mBtnSaveAndClose As System.Windows.Forms.Button
    Friend WithEvents mBtnClose As System.Windows.Forms.Button
    Friend WithEvents mTpAnrede As System.Windows.Forms.TabPage
    Friend WithEvents mTpBemerkung As System.Windows.Forms.TabPage
    Friend WithEvents mTpZahlungsoption As System.Windows.Forms.TabPage
    Friend WithEvents mTpBankverbindung As System.Windows.Forms.TabPage
    Friend WithEvents mTpAnschrift As System.Windows.Forms.TabPage
    Friend WithEvents mGrbKundendaten As System.Windows.Forms.GroupBox
    Friend WithEvents mTxtAdressline7 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline6 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline5 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline4 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline3 As System.Windows.Forms.TextBox
    Friend WithEvents mTxtAdressline2 As System.Windows.Forms.TextBox
    Friend WithEvents mLblAnschrift As System.Windows.Forms.Label
    Friend WithEvents mTxtAdressline1 As System.Windows.Forms.TextBox
    Friend WithEvents mTcPartner As System.Windows.Forms.TabControl
    Friend WithEvents mGroupboxNewsletter As System.Windows.Forms.GroupBox
    Friend WithEvents mTxtNewsletterAnrede As System.Windows.Forms.TextBox
    Friend WithEvents mLblNewsletterAnrede As System.Windows.Forms.Label
    Friend WithEvents mChkNewsletter As System.Windows.Forms.CheckBox
    Friend WithEvents mTpKontakt As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mTxtMobil As System.Windows.Forms.TextBox
    Friend WithEvents mLblMobil As System.Windows.Forms.Label
    Friend WithEvents mLblMail As System.Windows.Forms.Label
    Friend WithEvents mLblFax As System.Windows.Forms.Label
    Friend WithEvents mLblTelefon As System.Windows.Forms.Label
    Friend WithEvents mTxtMail As System.Windows.Forms.TextBox
    Friend WithEvents mTxtFax As System.Windows.Forms.TextBox
    Friend WithEvents mTxtTelefon As System.Windows.Forms.TextBox
    Friend WithEvents mTpAllgemein As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents mLblKdnr As System.Windows.Forms.Label
    Friend WithEvents mTxtKdnr As System.Windows.Forms.TextBox
    Friend WithEvents mLbShortPartnerInfo As System.Windows.Forms.Label
    Friend WithEvents mLblFirma As System.Windows.Forms.Label
    Friend WithEvents mTxtFirma As System.Windows.Forms.TextBox
    Friend WithEvents mLblFremdnummer As System.Windows.Forms.Label
    Friend WithEvents mTxtFremdnummer As System.Windows.Forms.TextBox
    Friend WithEvents mLblMatch2 As System.Windows.Forms.Label
    Friend WithEvents mTxtMatch2 As System.Windows.Forms.TextBox
    Friend WithEvents mLblMatch1 As System.Windows.Forms.Label
    Friend WithEvents mTxtMatch1 As System.Windows.Forms.TextBox
    Friend WithEvents mLblKontaktname As System.Windows.Forms.Label
    Friend WithEvents mTxtKontaktname As System.Windows.Forms.TextBox
    Friend WithEvents mDtpGeburtstag As System.Windows.Forms.DateTimePicker
    Friend WithEvents mLblGeburtstag As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents mLblIban As System.Windows.Forms.Label
    Friend WithEvents mTxtIban As System.Windows.Forms.TextBox
    Friend WithEvents mTxtBlz As System.Windows.Forms.TextBox
    Friend WithEvents mLblBlz As System.Windows.Forms.Label
    Friend WithEvents mLblKontoinhaber As System.Windows.Forms.Label
    Friend WithEvents mLblKto As System.Windows.Forms.Label
    Friend WithEvents mLblBankname As System.Windows.Forms.Label
    Friend WithEvents mTxtKontoinhaber As System.Windows.Forms.TextBox
    Friend WithEvents mTxtKontonummer As System.Windows.Forms.TextBox
    Friend WithEvents mTxtBankname As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents mRtbBemerkung As System.Windows.Forms.RichTextBox
    Friend WithEvents mlblBemerkung As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mTxtBankIban As System.Windows.Forms.TextBox
    Friend WithEvents mTxtBankBlz As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mLblBankbez As System.Windows.Forms.Label
    Friend WithEvents mTxtBankkontoinhaber As System.Windows.Forms.TextBox
    Friend WithEvents mTxtBankKontonummer As System.Windows.Forms.TextBox
    Friend WithEvents mTxtBankbez As System.Windows.Forms.TextBox
    Friend WithEvents mTpLogin As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents mLblLoginPassword As System.Windows.Forms.Label
    Friend WithEvents mTxtLoginPassword As System.Windows.Forms.TextBox
    Friend WithEvents mLblLoginUsername As System.Windows.Forms.Label
    Friend WithEvents mTxtLoginUsername As System.Windows.Forms.TextBox
    Friend WithEvents mBtnNav12 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav21 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav23 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav54 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav56 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav43 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav45 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav32 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav34 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav65 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav67 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav76 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav78 As System.Windows.Forms.Button
    Friend WithEvents mBtnNav87 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents mTxtAnredeKorrespondenz As System.Windows.Forms.TextBox
    Friend WithEvents mLblAnredeKorrespondenz As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents mCbRechnungsversand As System.Windows.Forms.ComboBox
    Friend WithEvents mLblRechnungsversand As System.Windows.Forms.Label
    Friend WithEvents mLblKreditlimit As System.Windows.Forms.Label
    Friend WithEvents mTxtKreditlimit As System.Windows.Forms.TextBox
    Friend WithEvents mTxtSkonto As System.Windows.Forms.TextBox
    Friend WithEvents mLblSkonto As System.Windows.Forms.Label
    Friend WithEvents mLblSkontotage As System.Windows.Forms.Label
    Friend WithEvents mLblZahlungsziel As System.Windows.Forms.Label
    Friend WithEvents mTxtSkontotage As System.Windows.Forms.TextBox
    Friend WithEvents mTxtZahlungsziel As System.Windows.Forms.TextBox
    Friend WithEvents mCbLiefersperre As System.Windows.Forms.CheckBox
    Friend WithEvents mlblEinheitTage As System.Windows.Forms.Label
    Friend WithEvents mLblEinheitTage2 As System.Windows.Forms.Label
    Friend WithEvents mlblEinheitProzent As System.Windows.Forms.Label
    Friend WithEvents mLblEinheitEuro As System.Windows.Forms.Label
    Friend WithEvents mBtnSendMail As System.Windows.Forms.Button
End Class
