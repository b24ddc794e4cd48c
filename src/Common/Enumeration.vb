Namespace Common
''' <summary>
''' Groups the program's shared enumerations as nested types, so callers pick behaviour by member
''' instead of by literal. Helper code uses the numeric values or names of several members directly.
''' Renumbering or renaming a member can therefore change registry keys, process lookups or argument
''' indexes, not just labels.
''' </summary>
Public Class Enumeration

    Public Enum ApplicationInfo
        Name = 1
        Version = 2
        Company = 3
        Copyright = 4
    End Enum

    Public Enum HelpPage
        Undefined = -1
        Start = 0
        Kundendaten = 1
        Briefsenden = 2
        Faxsenden = 3
        Smssenden = 4
        Buchdrucken = 5
        Export = 6
        Auftragshistorie = 7
        ApplicationDownload = 8
        Budget = 9
        Schriftverkehr = 10
    End Enum

    Public Enum WebService
        Administration = 0
        Kundeninformation = 1
        Briefversand = 2
        Faxversand = 3
        SmsVersand = 4
        Buchdruck = 5
    End Enum

    Public Enum ApplicationEnvironment
        Produktiv = 1
        Test = 2
    End Enum

    Public Enum ButtonImages
        Check = 1
        Leave = 2
        Add = 3
        Delete = 4
        Cancel = 5
        Send = 6
        Import = 7
        Export = 8
        Pdf = 9
        Refresh = 10
        Open = 11
        Save = 12
        Kasse = 13
        Setup = 14
    End Enum

    Public Enum Controltyp
        Pflicht = 1
        Normal = 2
    End Enum

    Public Enum SendenParameter
        Papier = 0
        Kuvert = 1
        Region = 2
        Druckart = 3
        Druckmodus = 4
        Test = 5
        Undefined = -1
    End Enum

    Public Enum Schrifttyp
        Undefined = -1
        Entwurf = 1
        Angebot = 2
        Auftragsbestaetigung = 3
        Lieferschein = 4
        Rechnung = 5
        Gutschrift = 6
        Mahnung1 = 7
        Mahnung2 = 8
        Bestellung = 9
    End Enum

    ''' <summary>
    ''' Member names go through ToString as process names for the running-process check, so they
    ''' must match the executable name without extension, in this spelling.
    ''' </summary>
    Public Enum ProcessName
        winword = 1
        excel = 2
    End Enum

    ''' <summary>
    ''' Each value is put into the Office registry key path and compared with the first two digits
    ''' of Word's build string. Undefined is the fallback result.
    ''' </summary>
    Public Enum MSOfficeVersion
        Undefined = -1
        Office95 = 7
        Office97 = 8
        Office2000 = 9
        OfficeXP = 10
        Office2003 = 11
        Office2007 = 12
        Office2010 = 14
    End Enum

    ''' <summary>
    ''' Values start at zero because the Office check adds one to reach the 1-based Choose argument
    ''' list, and that list must follow this member order.
    ''' </summary>
    Public Enum MSOfficeComponent
        MSAccess = 0
        MSExcel = 1
        MSOutlook = 2
        MSPowerPoint = 3
        MSWord = 4
    End Enum

    Public Enum Exporttyp
        Undefined = -1
        Excel = 1
        Xml = 2
    End Enum

    Public Enum Kostenstelle
        BriefOnlineSenden = 1
        FaxOnlineSenden = 2
        SmsOnlineSenden = 3
        BuchOnlineDrucken = 4
    End Enum

End Class
End Namespace
