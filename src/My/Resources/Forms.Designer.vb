Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Class Forms
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ClientTerminal.Forms", GetType(Forms).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property frmAuftragshistorie_Titel() As String
            Get
                Return ResourceManager.GetString("frmAuftragshistorie_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBuch_Titel() As String
            Get
                Return ResourceManager.GetString("frmBuch_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCurrentApplication_InfoInstall() As String
            Get
                Return ResourceManager.GetString("frmCurrentApplication_InfoInstall", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCurrentApplication_InfoOk() As String
            Get
                Return ResourceManager.GetString("frmCurrentApplication_InfoOk", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCurrentApplication_Titel() As String
            Get
                Return ResourceManager.GetString("frmCurrentApplication_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_Anschrift() As String
            Get
                Return ResourceManager.GetString("frmCustomer_Anschrift", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_Fax() As String
            Get
                Return ResourceManager.GetString("frmCustomer_Fax", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_GrpKundendaten() As String
            Get
                Return ResourceManager.GetString("frmCustomer_GrpKundendaten", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_GrpSeriennummer() As String
            Get
                Return ResourceManager.GetString("frmCustomer_GrpSeriennummer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmcustomer_Kundennummer() As String
            Get
                Return ResourceManager.GetString("frmcustomer_Kundennummer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_Mail() As String
            Get
                Return ResourceManager.GetString("frmCustomer_Mail", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_mBtnAktivieren() As String
            Get
                Return ResourceManager.GetString("frmCustomer_mBtnAktivieren", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_NewsletterAnrede() As String
            Get
                Return ResourceManager.GetString("frmCustomer_NewsletterAnrede", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_Seriennummer() As String
            Get
                Return ResourceManager.GetString("frmCustomer_Seriennummer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_Telefon() As String
            Get
                Return ResourceManager.GetString("frmCustomer_Telefon", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomer_Title() As String
            Get
                Return ResourceManager.GetString("frmCustomer_Title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomermBtnAktivierenTag() As String
            Get
                Return ResourceManager.GetString("frmCustomermBtnAktivierenTag", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmCustomerUpdateInfo() As String
            Get
                Return ResourceManager.GetString("frmCustomerUpdateInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmExport_SmallInfo() As String
            Get
                Return ResourceManager.GetString("frmExport_SmallInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmExport_Title() As String
            Get
                Return ResourceManager.GetString("frmExport_Title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFax_Titel() As String
            Get
                Return ResourceManager.GetString("frmFax_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFaxnummer_Title() As String
            Get
                Return ResourceManager.GetString("frmFaxnummer_Title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_GroupBoxOptionDetail() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_GroupBoxOptionDetail", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_GroupBoxOptionDetail_LokalPrint() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_GroupBoxOptionDetail_LokalPrint", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_GroupBoxSenden() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_GroupBoxSenden", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_LabelDruckart() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_LabelDruckart", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_LabelDruckmodus() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_LabelDruckmodus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_LabelKuvert() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_LabelKuvert", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_LabelPapier() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_LabelPapier", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_LabelRegion() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_LabelRegion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_LabelTest() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_LabelTest", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_Senden() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_Senden", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinalOrderParameter_Titel() As String
            Get
                Return ResourceManager.GetString("frmFinalOrderParameter_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmHelper_Titel() As String
            Get
                Return ResourceManager.GetString("frmHelper_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmLogin_Title() As String
            Get
                Return ResourceManager.GetString("frmLogin_Title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmOption() As String
            Get
                Return ResourceManager.GetString("frmOption", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmOrder_BestellungErstellen() As String
            Get
                Return ResourceManager.GetString("frmOrder_BestellungErstellen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmOrder_Titel() As String
            Get
                Return ResourceManager.GetString("frmOrder_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPartner_Titel() As String
            Get
                Return ResourceManager.GetString("frmPartner_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPartnerNeu_Titel() As String
            Get
                Return ResourceManager.GetString("frmPartnerNeu_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPartnerPartnerNeu() As String
            Get
                Return ResourceManager.GetString("frmPartnerPartnerNeu", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPartnerZahlungseingang() As String
            Get
                Return ResourceManager.GetString("frmPartnerZahlungseingang", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPdfVorbereiten() As String
            Get
                Return ResourceManager.GetString("frmPdfVorbereiten", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_AbsoluterPfad() As String
            Get
                Return ResourceManager.GetString("frmPrepare_AbsoluterPfad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_CmbOpenFile() As String
            Get
                Return ResourceManager.GetString("frmPrepare_CmbOpenFile", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_Faxnummer() As String
            Get
                Return ResourceManager.GetString("frmPrepare_Faxnummer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_LblFileReportInfo() As String
            Get
                Return ResourceManager.GetString("frmPrepare_LblFileReportInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_Nummer() As String
            Get
                Return ResourceManager.GetString("frmPrepare_Nummer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_Pdf() As String
            Get
                Return ResourceManager.GetString("frmPrepare_Pdf", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_PdfCreated() As String
            Get
                Return ResourceManager.GetString("frmPrepare_PdfCreated", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_PdfPages() As String
            Get
                Return ResourceManager.GetString("frmPrepare_PdfPages", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_PdfSize() As String
            Get
                Return ResourceManager.GetString("frmPrepare_PdfSize", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_Sendekosten() As String
            Get
                Return ResourceManager.GetString("frmPrepare_Sendekosten", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_SendeStatus() As String
            Get
                Return ResourceManager.GetString("frmPrepare_SendeStatus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_Serienbrief() As String
            Get
                Return ResourceManager.GetString("frmPrepare_Serienbrief", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepare_Titel() As String
            Get
                Return ResourceManager.GetString("frmPrepare_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepareOrder_Auftragswert() As String
            Get
                Return ResourceManager.GetString("frmPrepareOrder_Auftragswert", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepareSerialPrint_HelpMessage() As String
            Get
                Return ResourceManager.GetString("frmPrepareSerialPrint_HelpMessage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrepareSerialPrint_Titel() As String
            Get
                Return ResourceManager.GetString("frmPrepareSerialPrint_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPrintBook_Title() As String
            Get
                Return ResourceManager.GetString("frmPrintBook_Title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmReference() As String
            Get
                Return ResourceManager.GetString("frmReference", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmReferenceTable() As String
            Get
                Return ResourceManager.GetString("frmReferenceTable", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSchriftverkehr_Title() As String
            Get
                Return ResourceManager.GetString("frmSchriftverkehr_Title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmShortHelp() As String
            Get
                Return ResourceManager.GetString("frmShortHelp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSms_EmpfaengerInfo() As String
            Get
                Return ResourceManager.GetString("frmSms_EmpfaengerInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSms_IhreNachricht() As String
            Get
                Return ResourceManager.GetString("frmSms_IhreNachricht", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSms_Sendekosten() As String
            Get
                Return ResourceManager.GetString("frmSms_Sendekosten", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSms_Sendestatus() As String
            Get
                Return ResourceManager.GetString("frmSms_Sendestatus", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSms_Sendetermin() As String
            Get
                Return ResourceManager.GetString("frmSms_Sendetermin", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSms_Smstyp() As String
            Get
                Return ResourceManager.GetString("frmSms_Smstyp", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSms_SpeichernUnter() As String
            Get
                Return ResourceManager.GetString("frmSms_SpeichernUnter", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSms_Title() As String
            Get
                Return ResourceManager.GetString("frmSms_Title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSmsHandynummer_Title() As String
            Get
                Return ResourceManager.GetString("frmSmsHandynummer_Title", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmVorlage() As String
            Get
                Return ResourceManager.GetString("frmVorlage", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MdiMaster_Titel() As String
            Get
                Return ResourceManager.GetString("MdiMaster_Titel", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Abbrechen() As String
            Get
                Return ResourceManager.GetString("Text_Abbrechen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Absender() As String
            Get
                Return ResourceManager.GetString("Text_Absender", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Add() As String
            Get
                Return ResourceManager.GetString("Text_Add", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Aktivieren() As String
            Get
                Return ResourceManager.GetString("Text_Aktivieren", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Aktualisieren() As String
            Get
                Return ResourceManager.GetString("Text_Aktualisieren", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_AktuellesGuthaben() As String
            Get
                Return ResourceManager.GetString("Text_AktuellesGuthaben", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_AnzahlZeichen() As String
            Get
                Return ResourceManager.GetString("Text_AnzahlZeichen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Bis() As String
            Get
                Return ResourceManager.GetString("Text_Bis", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_DateiFormat() As String
            Get
                Return ResourceManager.GetString("Text_DateiFormat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Download() As String
            Get
                Return ResourceManager.GetString("Text_Download", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Empfehlung() As String
            Get
                Return ResourceManager.GetString("Text_Empfehlung", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Entfernen() As String
            Get
                Return ResourceManager.GetString("Text_Entfernen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Euroformat() As String
            Get
                Return ResourceManager.GetString("Text_Euroformat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Exportieren() As String
            Get
                Return ResourceManager.GetString("Text_Exportieren", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Faxnummer() As String
            Get
                Return ResourceManager.GetString("Text_Faxnummer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Format_Euro() As String
            Get
                Return ResourceManager.GetString("Text_Format_Euro", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Format_KB() As String
            Get
                Return ResourceManager.GetString("Text_Format_KB", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Guthabentyp_Aufstockung() As String
            Get
                Return ResourceManager.GetString("Text_Guthabentyp_Aufstockung", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Guthabentyp_Verbrauch() As String
            Get
                Return ResourceManager.GetString("Text_Guthabentyp_Verbrauch", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Handynummer() As String
            Get
                Return ResourceManager.GetString("Text_Handynummer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Jahr() As String
            Get
                Return ResourceManager.GetString("Text_Jahr", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Monat() As String
            Get
                Return ResourceManager.GetString("Text_Monat", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_NewsletterOption() As String
            Get
                Return ResourceManager.GetString("Text_NewsletterOption", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Open() As String
            Get
                Return ResourceManager.GetString("Text_Open", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property text_OpenFiledialog() As String
            Get
                Return ResourceManager.GetString("text_OpenFiledialog", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_OrderCreateInfo() As String
            Get
                Return ResourceManager.GetString("Text_OrderCreateInfo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property text_OrderGroupTitle() As String
            Get
                Return ResourceManager.GetString("text_OrderGroupTitle", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Produkt() As String
            Get
                Return ResourceManager.GetString("Text_Produkt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Revision() As String
            Get
                Return ResourceManager.GetString("Text_Revision", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Save() As String
            Get
                Return ResourceManager.GetString("Text_Save", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Schliessen() As String
            Get
                Return ResourceManager.GetString("Text_Schliessen", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Senden() As String
            Get
                Return ResourceManager.GetString("Text_Senden", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Start() As String
            Get
                Return ResourceManager.GetString("Text_Start", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_VersionAktuell() As String
            Get
                Return ResourceManager.GetString("Text_VersionAktuell", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_VersionGenutzt() As String
            Get
                Return ResourceManager.GetString("Text_VersionGenutzt", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Text_Von() As String
            Get
                Return ResourceManager.GetString("Text_Von", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
