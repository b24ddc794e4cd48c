' A form that lists the partner's orders and invoices from the last six months and shows a
' selected document in an embedded browser. The constructor stores the login and builds the
' partner service with it. On Load, PrepareGui sets texts and button images, fills both list views
' through FillOrder and FillInvoice, and then runs SetStandards. Selecting a row reads the GUID
' from its hidden first column, downloads that document with the same login and points the browser
' at the local file.
#Region " Imports "

Imports ClientTerminal.Standard
Imports ClientTerminal.AppService.JobService.Partner
#End Region

Public Class frmSchriftverkehr

#Region " Private Variables "

    Private clsf As New ClientTerminal.Standard.Funktionen()
    Private pLogin As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin
    Private clsPartner As New ClientTerminal.AppService.JobService.Partner.clsPartner(pLogin)

    Private mMaxZeichenProSms As Integer = 160
    Private mRecipient As New DataTable()
    Private mCurrentBudget As Double = 0.0
#End Region

#Region " Init + Load "

    Public Sub New(ByVal clsL As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin)

        pLogin = clsL
        ' Field initializers run before this body, so the services get the caller's login here.
        clsPartner = New ClientTerminal.AppService.JobService.Partner.clsPartner(pLogin)

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub frmSchriftverkehr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        PrepareGui()

    End Sub

    Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                'Start Helper
                StartHelper()
        End Select

    End Sub

    Private Sub StartHelper()
        ' The Helper instance is not stored, so whatever it shows depends on its constructor
        ' alone.
        Dim obj As New Helper(Common.Enumeration.HelpPage.Schriftverkehr)
    End Sub

#End Region

#Region " GUI anpassen "

    Private Sub PrepareGui()

        Icon = My.Resources.Images.AppconIcon

        'Text übersetzen
        Text = My.Resources.Forms.frmSchriftverkehr_Title
        mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
        mBtnSenden.Text = My.Resources.Forms.Text_Senden

        CalculateMessage()

        mBtnHinzufuegen.Text = My.Resources.Forms.Text_Add
        mBtnBearbeiten.Text = My.Resources.Forms.Text_Aktualisieren
        mBtnEntfernen.Text = My.Resources.Forms.Text_Entfernen
        mBtnOeffnen.Text = My.Resources.Forms.Text_Open
        mBtnSave.Text = My.Resources.Forms.Text_Save

        'Button Images setzen
        clsf.SetButtonImage(mBtnSchliessen, Common.Enumeration.ButtonImages.Leave)
        clsf.SetButtonImage(mBtnSenden, Common.Enumeration.ButtonImages.Send)
        clsf.SetButtonImage(mBtnHinzufuegen, Common.Enumeration.ButtonImages.Add)
        clsf.SetButtonImage(mBtnBearbeiten, Common.Enumeration.ButtonImages.Refresh)
        clsf.SetButtonImage(mBtnEntfernen, Common.Enumeration.ButtonImages.Delete)
        clsf.SetButtonImage(mBtnOeffnen, Common.Enumeration.ButtonImages.Open)
        clsf.SetButtonImage(mBtnSave, Common.Enumeration.ButtonImages.Save)

        ActivateButton()
        FillOrder()
        FillInvoice()
        ' Runs after the fills because FillListView clears and re-adds every column, which would
        ' drop widths set before it; it also keeps the browser hidden until a document is opened.
        SetStandards()

    End Sub

#End Region

#Region " GUI Events "

    Private Sub mBtnEntfernen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnEntfernen.Click
        ActivateButton()
    End Sub

    Private Sub mBtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSave.Click

    End Sub

    Private Sub mBtnOeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnOeffnen.Click

    End Sub
    Private Sub mBtnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSchliessen.Click
        Close()
    End Sub
    Private Sub mBtnHinzufuegen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnHinzufuegen.Click

    End Sub

    Private Sub mBtnBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnBearbeiten.Click

    End Sub

    ''' <summary>
    ''' Orders open on double-click, while invoices open as soon as the selection changes.
    ''' </summary>
    Private Sub mLvOrder_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mLvOrder.DoubleClick
        GetSchriftGuidAndShow(Me.mLvOrder)
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when a row is deselected; GetSchriftGuidAndShow then finds
    ''' no selected index and returns without loading anything.
    ''' </summary>
    Private Sub mLvInvoice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mLvInvoice.SelectedIndexChanged
        GetSchriftGuidAndShow(Me.mLvInvoice)
    End Sub

#End Region

#Region " GUI Funktionen "

    Private Sub ActivateButton()

    End Sub

    Private Sub CalculateMessage()

    End Sub

    Private Sub SetStandards()
        mLvOrder.Columns(0).Width = 0
        mLvInvoice.Columns(0).Width = 0

        mWebBrowserSchriftverkehr.Visible = False
    End Sub

    Private Sub FillOrder()
        ' DateAdd clamps to the last valid day, so 31 August gives a start of 28 or 29 February.
        Dim dtFrom As DateTime = DateAdd(DateInterval.Month, -6, Now)
        Dim dtTo As DateTime = Now()

        Dim dtOrder As DataTable = clsPartner.GetSchriftverkehr(pLogin, Common.Enumeration.Schrifttyp.Bestellung, dtFrom, dtTo)

        FillListView(Me.mLvOrder, dtOrder)
    End Sub

    Private Sub FillInvoice()
        Dim dtFrom As DateTime = DateAdd(DateInterval.Month, -6, Now)
        Dim dtTo As DateTime = Now()

        Dim dtInvoice As DataTable = clsPartner.GetSchriftverkehr(pLogin, Common.Enumeration.Schrifttyp.Rechnung, dtFrom, dtTo)

        FillListView(Me.mLvInvoice, dtInvoice)
    End Sub

    ''' <summary>
    ''' Rebuilds the columns from scratch, so the layout does not depend on the designer. Column 0
    ''' ("sid") carries the document GUID that GetSchriftGuidAndShow reads back. Returns True in
    ''' every case.
    ''' </summary>
    Private Function FillListView(ByVal aListviewFilling As ListView, ByVal aData As DataTable) As Boolean
        With aListviewFilling
            .Clear()
            .Items.Clear()
            .Columns.Clear()

            .Columns.Add("sid")
            .Columns.Add("Schrift")
            .Columns.Add("Erstellt am")
            .Columns.Add("Betrag Netto")
            .Columns.Add("MwSt")
            .Columns.Add("Betrag inkl. MwSt")
        End With

        ListViewResize(aListviewFilling)

        Dim betragNetto As Double
        Dim betragMwSt As Double
        Dim betragBrutto As Double

        Dim lvItem As ListViewItem
        For Each r As DataRow In aData.Rows
            ' Amounts are read as German-formatted text, so "1.234,50" parses to 1234.5; the later
            ' ToString("N2") uses the current culture.
            betragNetto = Double.Parse(r("BetragNetto"), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CreateSpecificCulture("de-DE"))
            betragMwSt = Double.Parse(r("BetragMwSt"), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CreateSpecificCulture("de-DE"))
            betragBrutto = Double.Parse(r("BetragBrutto"), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CreateSpecificCulture("de-DE"))

            ' The fields are joined with ";" and split again into cells, so a value that contains
            ' a semicolon would produce an extra cell and shift the columns after it.
            Dim lineFormat As String = "{0};{1};{2};{3};{4};{5}"
            Dim arryStr() As String = Split(String.Format(lineFormat, _
                                                          r("sid").ToString, _
                                                          r("schriftverkehrnummer").ToString, _
                                                          r("erstelltam").ToString, _
                                                          String.Format(My.Resources.Forms.Text_Euroformat, betragNetto.ToString("N2")), _
                                                          String.Format(My.Resources.Forms.Text_Euroformat, betragMwSt.ToString("N2")), _
                                                          String.Format(My.Resources.Forms.Text_Euroformat, betragBrutto.ToString("N2"))), _
                                            ";")

            lvItem = New ListViewItem(arryStr)
            aListviewFilling.Items.Add(lvItem)

            ' Any positive IsPaid value marks the row as paid (beige); 0 or a negative value gives
            ' coral.
            Dim isPaid As Boolean = (Convert.ToInt32(r("IsPaid")) > 0)
            If isPaid Then
                lvItem.BackColor = Color.Beige
            Else
                lvItem.BackColor = Color.Coral
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Widths are percentages of the list width: four columns at 39% and one at 59%, 215% in all,
    ''' so the list scrolls sideways. For example, w = 500 gives 195 pixels each and 295 for the
    ''' last, and column 0 stays hidden.
    ''' </summary>
    Private Sub ListViewResize(ByVal aListviewFilling As ListView)
        With aListviewFilling
            Dim w As Integer = .Width

            .Columns(0).Width = 0
            .Columns(1).Width = (39 * (w * 0.01))
            .Columns(2).Width = (39 * (w * 0.01))
            .Columns(3).Width = (39 * (w * 0.01))
            .Columns(4).Width = (39 * (w * 0.01))
            .Columns(5).Width = (59 * (w * 0.01))
        End With
    End Sub
    
    ''' <summary>
    ''' DownloadInvoice is expected to return a local file path. The browser is shown and pointed at
    ''' that path only if the file exists, and the function returns True either way.
    ''' </summary>
    Private Function GetSchriftAsPdf(ByVal aSchriftverkehrGuid As Guid) As Boolean
        Dim clsS As New ClientTerminal.AppService.JobService.Schrift.clsSchrift(pLogin)
        Dim invoicePath As String = clsS.DownloadInvoice(pLogin, aSchriftverkehrGuid)
        If IO.File.Exists(invoicePath) Then
            With Me.mWebBrowserSchriftverkehr
                .Visible = True
                ' An absolute local path becomes a file URI here, and the browser renders the file
                ' itself.
                .Url = New Uri(invoicePath)
            End With
        End If


        Return True
    End Function

    ''' <summary>
    ''' Returns False for an empty list or when nothing is selected, because Exit Function leaves
    ''' the default return value. Otherwise it returns the result of GetSchriftAsPdf.
    ''' </summary>
    Private Function GetSchriftGuidAndShow(ByVal aSelectedListview As ListView) As Boolean

        If aSelectedListview.Items.Count <= 0 Then Return False

        Dim index As Integer = -1
        ' Only the first selected row counts if several are selected.
        If aSelectedListview.SelectedIndices.Count > 0 Then index = aSelectedListview.SelectedIndices(0)
        If index < 0 Then Exit Function

        ' The hidden first column must hold a GUID string; any other text makes the Guid
        ' constructor throw.
        Dim schriftGuid As Guid = New Guid(aSelectedListview.Items(index).Text)

        Return GetSchriftAsPdf(schriftGuid)
    End Function

#End Region

End Class
