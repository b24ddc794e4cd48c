Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Images
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode()")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ClientTerminal.Images", GetType(Images).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Appcon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Appcon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Icon.
        '</summary>
        Friend Shared ReadOnly Property AppconIcon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("AppconIcon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Icon.
        '</summary>
        Friend Shared ReadOnly Property PrinorioIcon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("PrinorioIcon", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Buch() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Buch", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Check() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Check", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property DeutschePost() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DeutschePost", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Export() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Export", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Fax() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Fax", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Icon.
        '</summary>
        Friend Shared ReadOnly Property ico_logo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_logo", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Import() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Import", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Kasse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Kasse", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Leave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Leave", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property mailto() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mailto", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Open", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Partner() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Partner", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property pdficon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("pdficon", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Refresh() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Refresh", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Report() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Report", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Send() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Send", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Setup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Setup", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Sms() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Sms", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property Unknown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Unknown", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property vbinformation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("vbinformation", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized resource of type Drawing.Bitmap.
        '</summary>
        Friend Shared ReadOnly Property WorkflowSteps() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WorkflowSteps", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Class
    
    '<summary>
    '  A strongly-typed resource class, for looking up localized strings, etc.
    '</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class Messages
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode()")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ClientTerminal.Messages", GetType(Messages).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property BitteWartenBisJobEnde_MsgText() As String
            Get
                Return ResourceManager.GetString("BitteWartenBisJobEnde_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property BriefAuftragVervollstaendigen_MsgText() As String
            Get
                Return ResourceManager.GetString("BriefAuftragVervollstaendigen_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property BriefAuftragVervollstaendigen_MsgTitle() As String
            Get
                Return ResourceManager.GetString("BriefAuftragVervollstaendigen_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Briefversand_EinDokumentDavonNichtUebermittelt() As String
            Get
                Return ResourceManager.GetString("Briefversand_EinDokumentDavonNichtUebermittelt", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Briefversand_EinDokumentDavonUebermittelt() As String
            Get
                Return ResourceManager.GetString("Briefversand_EinDokumentDavonUebermittelt", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Briefversand_EinDokumentVersendet_MsgText() As String
            Get
                Return ResourceManager.GetString("Briefversand_EinDokumentVersendet_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Briefversand_KeinDokumentVersendet_MsgText() As String
            Get
                Return ResourceManager.GetString("Briefversand_KeinDokumentVersendet_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Briefversand_MehrereDokumentDavonNichtUebermittelt() As String
            Get
                Return ResourceManager.GetString("Briefversand_MehrereDokumentDavonNichtUebermittelt", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Briefversand_MehrereDokumenteDavonUebermittelt() As String
            Get
                Return ResourceManager.GetString("Briefversand_MehrereDokumenteDavonUebermittelt", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Briefversand_MehrereDokumenteVersendet_MsgText() As String
            Get
                Return ResourceManager.GetString("Briefversand_MehrereDokumenteVersendet_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property DownloadCenter_MsgText() As String
            Get
                Return ResourceManager.GetString("DownloadCenter_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property DownloadCenter_MsgTitle() As String
            Get
                Return ResourceManager.GetString("DownloadCenter_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Entfernen_MsgText() As String
            Get
                Return ResourceManager.GetString("Entfernen_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Entfernen_MsgTitle() As String
            Get
                Return ResourceManager.GetString("Entfernen_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property ErfolgreichInstalliert_MsgText() As String
            Get
                Return ResourceManager.GetString("ErfolgreichInstalliert_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property ErfolgreichInstalliert_MsgTitle() As String
            Get
                Return ResourceManager.GetString("ErfolgreichInstalliert_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property ErrorBeimSenden_MsgText() As String
            Get
                Return ResourceManager.GetString("ErrorBeimSenden_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property ErrorBeimSenden_MsgTitle() As String
            Get
                Return ResourceManager.GetString("ErrorBeimSenden_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Excelbeenden_MsgText() As String
            Get
                Return ResourceManager.GetString("Excelbeenden_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Excelbeenden_MsgTitle() As String
            Get
                Return ResourceManager.GetString("Excelbeenden_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property FaxAuftragVervollstaendigen_MsgText() As String
            Get
                Return ResourceManager.GetString("FaxAuftragVervollstaendigen_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property FaxAuftragVervollstaendigen_MsgTitle() As String
            Get
                Return ResourceManager.GetString("FaxAuftragVervollstaendigen_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Feedback_MsgTitle() As String
            Get
                Return ResourceManager.GetString("Feedback_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property FormatUngueltig_MsgText() As String
            Get
                Return ResourceManager.GetString("FormatUngueltig_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property FormatUngueltig_MsgTitle() As String
            Get
                Return ResourceManager.GetString("FormatUngueltig_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property JobErneutStarten_MsgText() As String
            Get
                Return ResourceManager.GetString("JobErneutStarten_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property JobIsRunning_MsgTitle() As String
            Get
                Return ResourceManager.GetString("JobIsRunning_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property JobsHinzufuegen_MsgText() As String
            Get
                Return ResourceManager.GetString("JobsHinzufuegen_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property LangerJob_MsgText() As String
            Get
                Return ResourceManager.GetString("LangerJob_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property LangerJob_MsgTitle() As String
            Get
                Return ResourceManager.GetString("LangerJob_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property NoData_MsgText() As String
            Get
                Return ResourceManager.GetString("NoData_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property NoData_MsgTitle() As String
            Get
                Return ResourceManager.GetString("NoData_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property NoJobsExists_MsgText() As String
            Get
                Return ResourceManager.GetString("NoJobsExists_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property NoJobsExists_MsgTitle() As String
            Get
                Return ResourceManager.GetString("NoJobsExists_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property NoLicence_MsgText() As String
            Get
                Return ResourceManager.GetString("NoLicence_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property NoLicence_MsgTitle() As String
            Get
                Return ResourceManager.GetString("NoLicence_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property OeffnenDatei_MsgText() As String
            Get
                Return ResourceManager.GetString("OeffnenDatei_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property OeffnenDatei_MsgTitle() As String
            Get
                Return ResourceManager.GetString("OeffnenDatei_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property SendenNichtStarten_MsgText() As String
            Get
                Return ResourceManager.GetString("SendenNichtStarten_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property SendeVorgang_MsgText() As String
            Get
                Return ResourceManager.GetString("SendeVorgang_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property SmsAuftragVervollstaendigen_MsgText() As String
            Get
                Return ResourceManager.GetString("SmsAuftragVervollstaendigen_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property SmsAuftragVervollstaendigen_MsgTitle() As String
            Get
                Return ResourceManager.GetString("SmsAuftragVervollstaendigen_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property Uebermittlungsstatus_MsgTitle() As String
            Get
                Return ResourceManager.GetString("Uebermittlungsstatus_MsgTitle", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property VersandNichtMoeglich_MsgText() As String
            Get
                Return ResourceManager.GetString("VersandNichtMoeglich_MsgText", resourceCulture)
            End Get
        End Property
        
        '<summary>
        '  Looks up a localized string.
        '</summary>
        Friend Shared ReadOnly Property VersandNichtMoeglich_MsgTitle() As String
            Get
                Return ResourceManager.GetString("VersandNichtMoeglich_MsgTitle", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
