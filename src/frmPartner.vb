''' <summary>
''' Shows a form that lists partners in a list view and records an incoming payment against an
''' unpaid order. On load, PrepareGui builds the partner list and fills the bank-account combo box
''' from the company service. It then calls FillOrder to fill the order combo box. Saving first runs
''' CheckData, then hands the selected and typed values to the Schrift service, and finally refills
''' the order combo. Every service call receives pLogin, which the constructor sets before it
''' creates the services again.
''' </summary>
Public Class frmPartner
    Private clsC As New Schnittstelle.WebService.AppService.Partner.clsPartner
    Private mPartner As New ClientTerminal.AppService.JobService.Partner.clsPartner(pLogin)
    Private clsCompany As New ClientTerminal.AppService.JobService.Company.clsCompany(pLogin)
    Private clsSchrift As New ClientTerminal.AppService.JobService.Schrift.clsSchrift(pLogin)
    Private clsf As New ClientTerminal.Standard.Funktionen
    Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin
    ''' <summary>
    ''' Holds the latest unpaid-order result, so it is replaced on every FillOrder call; only two of
    ''' its columns reach the combo box.
    ''' </summary>
    Private mOrderDt As DataTable

    Public Sub New(ByVal clsL As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin)
        pLogin = clsL
        ' Field initializers run before this body, so the services get the caller's login here.
        mPartner = New ClientTerminal.AppService.JobService.Partner.clsPartner(pLogin)
        clsCompany = New ClientTerminal.AppService.JobService.Company.clsCompany(pLogin)
        clsSchrift = New ClientTerminal.AppService.JobService.Schrift.clsSchrift(pLogin)

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub frmPartner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        PrepareGui()
    End Sub

    Private Sub PrepareGui()
        Me.Text = My.Resources.Forms.frmPartner_Titel
        Me.Icon = My.Resources.Images.PrinorioIcon

        mBtnPartnerNeu.Text = My.Resources.Forms.frmPartnerPartnerNeu
        mLblZahlungseingang.Text = My.Resources.Forms.frmPartnerZahlungseingang

        ' This removes only the items. The columns are added afterwards by
        ' BackgroundProcessFillList.
        mLvPartner.Items.Clear()


        clsf.SetButtonImage(mBtnPartnerNeu, Common.Enumeration.ButtonImages.Add)


        ' This runs synchronously inside the Load handler, so the partner list is complete before
        ' the bank accounts are fetched.
        Call BackgroundProcessFillList()

        Dim dt As DataTable = clsCompany.GetBankverbindung(pLogin)

        ' The rows are reshaped into an id column and one display text, for example "BLZ: 10020030
        ' Kto: 4711 (Main)", so the combo box shows all three bank fields in one entry.
        Dim dtBank As DataTable = New DataTable
        dtBank.Columns.Add("bankid")
        dtBank.Columns.Add("BankBez")

        For Each dRow As DataRow In dt.Rows
            Dim lDRow As DataRow = dtBank.NewRow()

            lDRow.Item("bankid") = dRow.Item("id")
            lDRow.Item("BankBez") = String.Format("BLZ: {0} Kto: {1} ({2})", dRow.Item("BLZ"), dRow.Item("Kto"), dRow.Item("BankBez"))

            dtBank.Rows.Add(lDRow)

        Next

        mCbBankverbindung.DataSource = dtBank
        mCbBankverbindung.ValueMember = "bankid"
        mCbBankverbindung.DisplayMember = "BankBez"

        FillOrder()
    End Sub

    Private Sub FillOrder()
        mOrderDt = clsSchrift.GetBestellungNotPaid(pLogin)

        ' A fresh two-column table keeps only the order id and its number for binding. The full
        ' rows stay in mOrderDt.
        Dim dt As DataTable = New DataTable

        dt.Columns.Add("schriftid")
        dt.Columns.Add("schriftverkehrnummer")

        For Each dRow As DataRow In mOrderDt.Rows
            Dim lDRow As DataRow = dt.NewRow()

            lDRow.Item("schriftid") = dRow.Item("schriftid")
            lDRow.Item("schriftverkehrnummer") = dRow.Item("schriftverkehrnummer")


            dt.Rows.Add(lDRow)

        Next

        ' Binding a new source replaces the old list, so after a save the selection falls back to
        ' the first remaining order.
        mCbOrder.DataSource = dt
        mCbOrder.ValueMember = "schriftid"
        mCbOrder.DisplayMember = "schriftverkehrnummer"
    End Sub

    Private Sub BackgroundProcessFillList()
        With mLvPartner
            .Columns.Add("Partnernummer")
            .Columns.Add("Kontakt")
            .Columns.Add("Strasse")
            .Columns.Add("Hausnr")
            .Columns.Add("PLZ")
            .Columns.Add("Ort")
            .Columns.Add("Telefon")
            .Columns.Add("Fax")
            .Columns.Add("Email")
            ' This must follow the nine Columns.Add calls, because ListViewResize indexes columns
            ' 0 through 8 directly.
            ListViewResize()
        End With

        Dim dt As DataTable = mPartner.GetPartner(pLogin)

        With mLvPartner
            For Each dRow As DataRow In dt.Rows
                ' One element per column, so a value containing ";" stays in its own column.
                Dim data() As String = {dRow.Item("Partnernummer").ToString(), dRow.Item(("Kontakt")).ToString(), dRow.Item("Strasse").ToString(), dRow.Item("Hausnr").ToString(), dRow.Item("Plz").ToString(), dRow.Item("Ort").ToString(), dRow.Item("Telefon").ToString(), dRow.Item("Fax").ToString(), dRow.Item("Email").ToString()}
                Dim itmX As ListViewItem = New ListViewItem(data)
                .Items.Add(itmX)
            Next
        End With
    End Sub

    Private Sub ListViewResize()
        With mLvPartner
            Dim total As Integer = .Width
            ' Each width is a percentage of the list width; the shares add up to 91 percent. For
            ' example, a width of 800 gives 9 * 8 = 72 for the narrow columns and 11 * 8 = 88 for
            ' the wide ones. Each Double result is converted to an Integer width.
            .Columns(0).Width = 9 * (total * 0.01)
            .Columns(1).Width = 11 * (total * 0.01)
            .Columns(2).Width = 11 * (total * 0.01)
            .Columns(3).Width = 11 * (total * 0.01)
            .Columns(4).Width = 11 * (total * 0.01)
            .Columns(5).Width = 11 * (total * 0.01)
            .Columns(6).Width = 9 * (total * 0.01)
            .Columns(7).Width = 9 * (total * 0.01)
            .Columns(8).Width = 9 * (total * 0.01)
        End With
    End Sub

    Private Sub mBtnSaveZahlungseingang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnSaveZahlungseingang.Click
        ' If validation fails, the handler returns without any message and nothing is saved.
        If CheckData() = False Then
            Exit Sub
        End If

        ' The values are converted as follows: the bank id to Long, the statement number to Int32,
        ' the order id to a String, and the partner id to Long. The amount is parsed with the
        ' current culture.
        clsSchrift.SetZahlungseingang(pLogin, CLng(mCbBankverbindung.SelectedValue), Convert.ToInt32(mTxtKontoauszugsnr.Text), CStr(mCbOrder.SelectedValue), CLng(mCbPartner.SelectedValue), Double.Parse(mTxtZahlungseingang.Text), mDtpZahlungseingang.Value)
        ' The order combo is refilled from the service, so it shows the unpaid orders as they
        ' stand after this payment.
        FillOrder()
    End Sub

    Private Function CheckData() As Boolean
        ' The flag starts true and each failed check sets it to false. The remaining checks still
        ' run, unless one of them throws.
        Dim bCheck As Boolean = True

        Try
            If mCbBankverbindung.SelectedValue Is Nothing OrElse mCbBankverbindung.SelectedValue < 0 Then
                bCheck = False
            End If

            ' The statement number must be numeric and greater than zero, so "0" or "-3" is
            ' rejected.
            If Not IsNumeric(mTxtKontoauszugsnr.Text) OrElse Double.Parse(mTxtKontoauszugsnr.Text) <= 0 Then
                bCheck = False
            End If

            ' If nothing is selected, or the value is not in GUID format, this line throws. The
            ' Catch below then turns that into a failed check.
            Dim orderGuid As New Guid(mCbOrder.SelectedValue.ToString())

            If orderGuid = Nothing Then
                bCheck = False
            End If

            If mTxtZahlungseingang.Text Is Nothing OrElse Not IsNumeric(mTxtZahlungseingang.Text) Then
                bCheck = False
            End If

            If Not IsDate(mDtpZahlungseingang.Value) Then
                bCheck = False
            End If

        Catch ex As Exception
            bCheck = False
        End Try


        Return bCheck
    End Function

    Private Sub mBtnPartnerNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mBtnPartnerNeu.Click
        Call OpenPartnerEdit()
    End Sub

    Private Sub OpenPartnerEdit(Optional ByVal aPartnernummerVorgabe As Integer = -1)
        Dim PARTNERNUMMER As Integer = -1
        If mLvPartner.SelectedItems.Count > 0 Then
            Dim itmX As ListViewItem = mLvPartner.SelectedItems(0)
            ' If the first column of the selected row is not a non-negative integer, the method
            ' returns without opening the dialog.
            If Not Integer.TryParse(itmX.SubItems(0).Text, PARTNERNUMMER) Or PARTNERNUMMER < 0 Then Exit Sub
        End If

        ' The button passes the default of -1, which replaces any selected number, so the dialog
        ' opens with -1. A double-click passes 0, which keeps the selected partner's number.
        If aPartnernummerVorgabe <> 0 Then PARTNERNUMMER = aPartnernummerVorgabe
        Dim frmX As New ClientTerminal.frmPartnerNeu(pLogin, PARTNERNUMMER)
        ' The dialog is modal, and the partner list is not reloaded after it closes.
        frmX.ShowDialog()
    End Sub

    Private Sub mLvPartner_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mLvPartner.DoubleClick
        If mLvPartner.SelectedItems.Count > 0 Then
            Call OpenPartnerEdit(0)
        End If
    End Sub
End Class
