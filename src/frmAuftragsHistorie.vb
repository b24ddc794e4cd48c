' Shows a customer's order history for a date range as a list, filtered by two check boxes for
' top-ups and usage, and can export it to Excel. On load and on refresh, the history is fetched
' through the partner service with the stored login and cached as an XML element. The list is then
' rebuilt from that cache, so toggling a check box redraws the list without a new fetch. Export
' builds a separate table from the same cache. The cache must be filled before any rebuild of the
' list, which is why the check box handlers are attached only after the boxes are set.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports ClientTerminal.Common.Enumeration
Imports ClientTerminal.Schnittstelle.WebService.AppService.Partner
Imports System.Xml
Imports ClientTerminal.Schnittstelle.WebService.AppService.Login
Public Class frmAuftragsHistorie
#Region "Attribute"
    ''' <summary>
    ''' Partner service used for every fetch of the history.
    ''' </summary>
    Private clsC As New clsPartner
    Private clsf As New Standard.Funktionen
    ''' <summary>
    ''' Login passed in by the caller and handed to every service call and to the export form.
    ''' </summary>
    Private pLogin As clsLogin
    ''' <summary>
    ''' Cached XML of the last fetch; each child node is one history entry, read by both the list
    ''' and the export.
    ''' </summary>
    Private mAuftraghistorie As XmlElement
#End Region

#Region "Construktor"
    ''' <summary>
    ''' The login is stored before InitializeComponent so it is ready when Load fetches data.
    ''' </summary>
    Public Sub New(ByVal clsL As clsLogin)
        pLogin = clsL
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub
#End Region

#Region "Event"

    Private Sub frmAuftragsHistorie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrepareGui()
    End Sub

    Private Sub PrepareGui()
        With Me
            .Icon = My.Resources.Images.AppconIcon
            .Text = My.Resources.Forms.frmAuftragshistorie_Titel
            .mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
            .mBtnAktualisieren.Text = My.Resources.Forms.Text_Aktualisieren
            .mBtnExportieren.Text = My.Resources.Forms.Text_Exportieren
            .mCkOnlyGuthaben.Text = My.Resources.Forms.Text_Guthabentyp_Aufstockung
            .mCbOnlyGuthabenverbrauch.Text = My.Resources.Forms.Text_Guthabentyp_Verbrauch
            ' The default range is the current month: the first day here, and on the next line one
            ' day before the first of the following month, so for a 30-day month Bis becomes the
            ' 30th.
            .mDtpVon.Value = DateSerial(Today.Year, Today.Month, 1)
            .mDtpBis.Value = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, mDtpVon.Value))

            clsf.SetButtonImage(mBtnSchliessen, ButtonImages.Leave)
            clsf.SetButtonImage(mBtnAktualisieren, ButtonImages.Refresh)
            clsf.SetButtonImage(mBtnExportieren, ButtonImages.Export)

            ' Both boxes start checked, so entries of both known types are listed.
            .mCkOnlyGuthaben.Checked = True
            .mCbOnlyGuthabenverbrauch.Checked = True

            ' Handlers are attached only after the Checked values are set; if attached earlier,
            ' setting them would rebuild the list while mAuftraghistorie is still Nothing.
            AddHandler mCkOnlyGuthaben.CheckedChanged, AddressOf mCkOnlyGuthaben_CheckedChanged
            AddHandler mCbOnlyGuthabenverbrauch.CheckedChanged, AddressOf mCbOnlyGuthabenverbrauch_CheckedChanged

            ' First fetch for the default range; the list is filled from it right after.
            mAuftraghistorie = clsC.GetAuftragshistorieOfCustomer(pLogin, mDtpVon.Value, mDtpBis.Value)

            SetAndFillDataGridHeadline()

            .mLblInfo.Text = "Die Auftragsliste liefert sämtliche Aktivitäten im angegebenen Zeitraum. Auf der rechten Seite ist es möglich, die Einschränkungen an den eigenen Bedürfnissen zu konfigurieren."

        End With
    End Sub

    Private Sub frmAuftragsHistorie_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked
        StartHelper()
    End Sub

    Private Sub FormKeyboard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.F1
                StartHelper()
        End Select
    End Sub

    ''' <summary>
    ''' A Helper is created for the history help page and not kept; both the help button and F1 lead
    ''' here.
    ''' </summary>
    Private Sub StartHelper()
        Dim pAppHelp As New Standard.Helper(HelpPage.Auftragshistorie)
    End Sub

    ''' <summary>
    ''' Rebuilds the list from mAuftraghistorie: clears items and columns, adds six headers, sizes
    ''' them, then adds one row per matching history node. Called on load, on refresh and when
    ''' either box changes.
    ''' </summary>
    Private Sub SetAndFillDataGridHeadline()

        With mDlvwAuftragshistorie
            .Clear()
            .Items.Clear()
            .Columns.Clear()

            .Columns.Add("Auftragstermin")
            .Columns.Add("Guthabentyp")
            .Columns.Add("Auftragsart")
            .Columns.Add("Betrag Netto")
            .Columns.Add("MwSt")
            .Columns.Add("Betrag inkl. MwSt")

            Call ListViewResize()

            Dim dDatum As DateTime
            Dim strDatum As String = String.Empty
            Dim iBudgetPlusMinus As Integer
            Dim strKostenstelleBez As String = String.Empty
            Dim strGuthabentyp As String
            Dim dBetragNetto As Double
            Dim dBetragMwst As Double
            Dim dBetragBrutto As Double

            For Each oAuftragshistorie As Xml.XmlNode In mAuftraghistorie.ChildNodes

                ' CDate and CDbl below parse attribute text with the current culture; if an
                ' attribute is missing, GetNamedItem returns Nothing and the read throws.
                dDatum = CDate(oAuftragshistorie.Attributes.GetNamedItem("ActionDate").InnerText)

                iBudgetPlusMinus = CInt(oAuftragshistorie.Attributes.GetNamedItem("BudgetPlusMinus").InnerText)
                strKostenstelleBez = oAuftragshistorie.Attributes.GetNamedItem("KostenstelleBez").InnerText
                dBetragNetto = CDbl(oAuftragshistorie.Attributes.GetNamedItem("BetragNetto").InnerText)
                dBetragMwst = CDbl(oAuftragshistorie.Attributes.GetNamedItem("BetragMwst").InnerText)
                dBetragBrutto = CDbl(oAuftragshistorie.Attributes.GetNamedItem("BetragBrutto").InnerText)
                ' Amounts arrive in hundredths; a BetragBrutto of 1190 becomes 11.9 and is shown
                ' as 11.90 through N2.
                dBetragBrutto = Math.Round(dBetragBrutto * 0.01, 2)
                dBetragNetto = Math.Round(dBetragNetto * 0.01, 2)
                dBetragMwst = Math.Round(dBetragMwst * 0.01, 2)

                strGuthabentyp = String.Empty

                ' 1 marks a top-up and 2 marks usage; the labels match the captions of the two
                ' check boxes.
                Select Case iBudgetPlusMinus
                    Case 1
                        strGuthabentyp = My.Resources.Forms.Text_Guthabentyp_Aufstockung

                        ' Top-ups show the date alone. Usage rows keep the full date and time.
                        strDatum = dDatum.ToShortDateString

                    Case 2
                        strGuthabentyp = My.Resources.Forms.Text_Guthabentyp_Verbrauch
                        strDatum = dDatum.ToString
                End Select

                ' One element per column, so a semicolon in a field stays in its column.
                Dim oMySubItems() As String = {strDatum, strGuthabentyp, strKostenstelleBez, String.Format(My.Resources.Forms.Text_Euroformat, dBetragNetto.ToString("N2")), String.Format(My.Resources.Forms.Text_Euroformat, dBetragMwst.ToString("N2")), String.Format(My.Resources.Forms.Text_Euroformat, dBetragBrutto.ToString("N2"))}

                ' A row is added only when its type is 1 and the top-up box is checked, or 2 and
                ' the usage box is checked; entries with any other type are never listed.
                If (mCkOnlyGuthaben.Checked And iBudgetPlusMinus = 1) Or (mCbOnlyGuthabenverbrauch.Checked And iBudgetPlusMinus = 2) Then
                    Dim oLvi As New ListViewItem(oMySubItems)
                    .Items.Add(oLvi)
                End If

            Next
        End With
    End Sub

    ''' <summary>
    ''' Sets widths as percentages of the list's current width; for a width of 500, the first five
    ''' columns get 110, 190, 75, 75 and 75.
    ''' </summary>
    Private Sub ListViewResize()

        Dim iWidth As Integer

        With Me.mDlvwAuftragshistorie
            iWidth = .Width
            ' Definiert Spaltenbreite. 
            .Columns(0).Width = CInt(22 * (iWidth * 0.01))
            .Columns(1).Width = CInt(38 * (iWidth * 0.01))
            .Columns(2).Width = CInt(15 * (iWidth * 0.01))
            .Columns(3).Width = CInt(15 * (iWidth * 0.01))
            .Columns(4).Width = CInt(15 * (iWidth * 0.01))
        End With

    End Sub

    Private Sub mBtnAktualisieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnAktualisieren.Click
        ' Fetches again with the dates now in the pickers, replaces the cache, then rebuilds the
        ' list with the current box settings.
        mAuftraghistorie = clsC.GetAuftragshistorieOfCustomer(pLogin, mDtpVon.Value, mDtpBis.Value)
        SetAndFillDataGridHeadline()
    End Sub

    Private Sub mBtnExportieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnExportieren.Click
        Dim frmExport As frmExport

        ' Five export captions, one for each column of the table from GetDatatableOfXml, in the
        ' same order.
        Dim SpaltenNamen() As String = Split(String.Format("{0};{1};{2};{3};{4}", "Auftragstermin", "Auftragsart", "Betrag Netto", "MwSt", "Betrag inkl. MwSt"), ";")

        Dim AliasSpalten As List(Of String)
        AliasSpalten = New List(Of String)

        For i As Integer = 0 To SpaltenNamen.Length - 1
            AliasSpalten.Add(SpaltenNamen(i))
        Next

        ' 18.02.2012 Formatierung der Spalten
        Dim SpaltenFormatierung As List(Of String)
        SpaltenFormatierung = New List(Of String)
        ' Each entry joins a column number and an Excel number format with a semicolon, here for
        ' the three amount columns.
        SpaltenFormatierung.Add(String.Format("{0};{1}", 3, "#.##0,00 ""EUR"""))
        SpaltenFormatierung.Add(String.Format("{0};{1}", 4, "#.##0,00 ""EUR"""))
        SpaltenFormatierung.Add(String.Format("{0};{1}", 5, "#.##0,00 ""EUR"""))

        ' The dialog is shown modally and disposed once it closes.
        frmExport = New frmExport(pLogin, GetDatatableOfXml(), AliasSpalten, SpaltenFormatierung, Exporttyp.Excel)
        frmExport.ShowDialog()
        frmExport.Dispose()

    End Sub

    ''' <summary>
    ''' Builds the export table from the cached XML. Unlike the list, it ignores both check boxes
    ''' and has no type column, so every entry becomes a row. The columns get no data type, so the
    ''' DataTable stores the values as strings.
    ''' </summary>
    Private Function GetDatatableOfXml() As DataTable
        ' Ein Datatable, welches durch eine Funktion erstellt wird.
        Dim dTab As New DataTable
        Dim dRow As DataRow

        With dTab.Columns
            .Add("Actiondate")
            .Add("Auftragsart")
            .Add("BetragNetto")
            .Add("BetragMwst")
            .Add("BetragBrutto")

        End With

        Dim dDatum As DateTime
        Dim iBudgetPlusMinus As Integer
        Dim dBetragNetto As Double
        Dim dBetragMwst As Double
        Dim dBetragBrutto As Double
        Dim strKostenstelleBez As String

        For Each oAuftragshistorie As Xml.XmlNode In mAuftraghistorie.ChildNodes

            dDatum = CDate(oAuftragshistorie.Attributes.GetNamedItem("ActionDate").InnerText)

            iBudgetPlusMinus = CInt(oAuftragshistorie.Attributes.GetNamedItem("BudgetPlusMinus").InnerText)
            strKostenstelleBez = oAuftragshistorie.Attributes.GetNamedItem("KostenstelleBez").InnerText
            dBetragBrutto = CDbl(oAuftragshistorie.Attributes.GetNamedItem("BetragBrutto").InnerText)
            dBetragNetto = CDbl(oAuftragshistorie.Attributes.GetNamedItem("BetragNetto").InnerText)
            dBetragMwst = CDbl(oAuftragshistorie.Attributes.GetNamedItem("BetragMwst").InnerText)

            ' Same scaling from hundredths as in the list, so exported and shown amounts agree.
            dBetragBrutto = Math.Round(dBetragBrutto * 0.01, 2)
            dBetragNetto = Math.Round(dBetragNetto * 0.01, 2)
            dBetragMwst = Math.Round(dBetragMwst * 0.01, 2)

            dRow = dTab.NewRow
            dRow("Actiondate") = dDatum
            ' The Auftragsart column holds KostenstelleBez, as does the third list column.
            dRow("Auftragsart") = strKostenstelleBez
            dRow("BetragNetto") = dBetragNetto
            dRow("BetragMwst") = dBetragMwst
            dRow("BetragBrutto") = dBetragBrutto

            dTab.Rows.Add(dRow)

        Next

        GetDatatableOfXml = dTab

    End Function

    Private Sub mBtnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSchliessen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Attached in PrepareGui rather than with Handles; both box handlers redraw from the cache
    ''' without fetching.
    ''' </summary>
    Private Sub mCkOnlyGuthaben_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetAndFillDataGridHeadline()
    End Sub

    Private Sub mCbOnlyGuthabenverbrauch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SetAndFillDataGridHeadline()
    End Sub
#End Region

End Class
