#Region "using ..."

Imports System.ComponentModel
Imports ClientTerminal.Common.Enumeration
Imports ClientTerminal.Standard

#End Region

Public Class frmOrder

#Region "Declarations"

   Private clsf As New Standard.Funktionen
   Private pLogin As Schnittstelle.WebService.AppService.Login.clsLogin
   Private clsPartner As New AppService.JobService.Partner.clsPartner(pLogin)
   Private clsSchrift As New AppService.JobService.Schrift.clsSchrift(pLogin)

   Private mMaxZeichenProSms As Integer = 160

#End Region

#Region "Property"

   Private mRecipient As New DataTable

   Private mCurrentBudget As Double = 0

   Private mBudgetList As DataTable

   Private mAbgelehnterWert As String

#End Region

#Region "Constructor/Destructor"

   Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin)
      pLogin = clsL
      ' Field initializers run before this body, so the services get the caller's login here.
      clsPartner = New AppService.JobService.Partner.clsPartner(pLogin)
      clsSchrift = New AppService.JobService.Schrift.clsSchrift(pLogin)
      ' Dieser Aufruf ist für den Designer erforderlich.
      InitializeComponent()

      ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

   End Sub

#End Region

#Region "Events"

   ''' <summary>
   ''' Load the Gui
   ''' </summary>
   Private Sub frmOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      PrepareGui()
   End Sub

   ''' <summary>
   ''' The validation handlers are attached here, once the first totals exist. Shown fires only
   ''' once, so they are never added twice.
   ''' </summary>
   Private Sub frmOrder_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      CalculateGrid()
      AddHandler mDgvBudget.CellValidating, AddressOf Me.mDgvBudget_CellValidating
      AddHandler mDgvBudget.CellValidated, AddressOf Me.mDgvBudget_CellValidated
   End Sub

   Private Sub FormKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      Select Case e.KeyCode
         Case Keys.F1
            StartHelper()
         Case Keys.Delete
            DeleteItems()
      End Select
   End Sub

   ''' <summary>
   ''' Start the help file
   ''' </summary>
   Private Sub StartHelper()
      Dim myHelper As New Standard.Helper(HelpPage.Budget)
   End Sub

   ''' <summary>
   ''' Set Standards GUI
   ''' </summary>
   Private Sub PrepareGui()
      ' set Application Icon
      Me.Icon = My.Resources.Images.AppconIcon

      ' set Titel Form
      Me.Text = My.Resources.Forms.frmOrder_Titel

      ' set Form Text
      Me.mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
      Me.mBtnSenden.Text = My.Resources.Forms.Text_Senden
      Me.mBtnHinzufuegen.Text = My.Resources.Forms.Text_Add
      Me.mBtnBearbeiten.Text = My.Resources.Forms.Text_Aktualisieren
      Me.mBtnEntfernen.Text = My.Resources.Forms.Text_Entfernen
      Me.mBtnOeffnen.Text = My.Resources.Forms.Text_Open
      Me.mBtnSave.Text = My.Resources.Forms.Text_Save
      Me.mBtnOrder.Text = My.Resources.Forms.frmOrder_BestellungErstellen

      ' set Form Icon
      clsf.SetButtonImage(mBtnSchliessen, ButtonImages.Leave)
      clsf.SetButtonImage(mBtnSenden, ButtonImages.Send)
      clsf.SetButtonImage(mBtnHinzufuegen, ButtonImages.Add)
      clsf.SetButtonImage(mBtnBearbeiten, ButtonImages.Refresh)
      clsf.SetButtonImage(mBtnEntfernen, ButtonImages.Delete)
      clsf.SetButtonImage(mBtnOeffnen, ButtonImages.Open)
      clsf.SetButtonImage(mBtnSave, ButtonImages.Save)
      clsf.SetButtonImage(mBtnOrder, ButtonImages.Kasse)

      ' set Button
      ActivateButton()

      ' set Standards
      SetStandards()

      ' SetAndFill DataGridview Headline
      SetAndFillDataGridHeadline()

      ' hide invoice view
      Me.mWebBrowserInvoice.Visible = False
      Me.mGroupBoxInvoiceInfo.Visible = False
      Me.mLblInvoiceInfo.Visible = False

   End Sub

   Private Sub mBtnEntfernen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnEntfernen.Click
      DeleteItems()
      ActivateButton()
   End Sub

   Private Sub mBtnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnSave.Click

   End Sub

   Private Sub mBtnOeffnen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnOeffnen.Click

   End Sub

   Private Sub mBtnSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnSchliessen.Click
      Me.Close()
   End Sub

   Private Sub mBtnHinzufuegen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnHinzufuegen.Click

   End Sub

   Private Sub mBtnBearbeiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnBearbeiten.Click
      EditItem()
   End Sub

   ''' <summary>
   ''' Columns 0 and 1 hold the key and the service name. Only column 3 is editable, so only it can
   ''' be in edit mode.
   ''' </summary>
   Private Sub mDgvBudget_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs)
      ' Skip Dienst Bez, Current Budget, grow Budget, new Budget
      If e.ColumnIndex < 2 Then Return

      ' Skip everything but edits
      If mDgvBudget(e.ColumnIndex, e.RowIndex).IsInEditMode = False Then Return

      Try
         ' Check if New Value can convert to double
         Convert.ToDouble(mDgvBudget(e.ColumnIndex, e.RowIndex).EditedFormattedValue)
         mAbgelehnterWert = Nothing
      Catch ex As Exception
         ' Cancelling keeps focus in the cell until a number is entered.
         e.Cancel = True
         ' Under Mono the grid validates the cell again when the focus comes back from the
         ' message, so the same rejected text is reported only once.
         Dim lWert As String = CStr(mDgvBudget(e.ColumnIndex, e.RowIndex).EditedFormattedValue)
         If lWert = mAbgelehnterWert Then Return
         mAbgelehnterWert = lWert
         ' Message
         MessageBox.Show("Bitte geben Sie einen gültigen Wert an.", "Zahl erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      End Try
   End Sub

   Private Sub mDgvBudget_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
      ' Skip Dienst Bez, Current Budget, grow Budget, new Budget
      If e.ColumnIndex < 2 Then Return

      ' Skip everything but edits
      If mDgvBudget(e.ColumnIndex, e.RowIndex).IsInEditMode = False Then Return

      Dim valueConverted As Double

      ' Parses with the current culture, as the validation did, and NumberStyles.Any, so under
      ' de-DE "1.234,50" gives 1234.5 and group separators are accepted.
      valueConverted = Double.Parse(CStr(mDgvBudget(e.ColumnIndex, e.RowIndex).EditedFormattedValue), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CurrentCulture)

      ' Set Formated
      CellFormatting(valueConverted, e.ColumnIndex, e.RowIndex)

      ' Calculate for new Budget
      CalculateGrid()
   End Sub

   Private Sub mBtnOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mBtnOrder.Click
      OrderBudget()
   End Sub

#End Region

#Region "Methods"

   Private Sub CellFormatting(ByVal aFormatValue As Double, ByVal aColIndex As Integer, ByVal aRowIndex As Integer)
      ' Stores the value as text with two decimals in the current culture, for example 70 becomes
      ' "70,00" under de-DE.
      mDgvBudget.Item(aColIndex, aRowIndex).Value = aFormatValue.ToString("N2")
   End Sub

   Private Sub ActivateButton()
      ' activate Oder
      mBtnOrder.Enabled = If(GetNewBudget() > 0, True, False)
   End Sub

   Private Sub CalculateGrid()
      Dim totalCurrentBudget As Double = 0
      Dim totalNewBudget As Double = 0
      Dim totalGrowBudget As Double = 0

      ' foreach row in Datasource
      For i As Integer = 0 To mDgvBudget.RowCount - 2
         Dim currentBudget As Double = 0
         Dim growBudget As Double = 0
         Dim newBudget As Double = 0
         ' foreach Column
         For iColumn As Integer = 2 To mDgvBudget.ColumnCount - 1
            Select Case iColumn
               Case 2
                  currentBudget = CDbl(mDgvBudget(iColumn, i).Value)
               Case 3
                  growBudget = CDbl(mDgvBudget(iColumn, i).Value)
            End Select
         Next

         ' Get new Budget
         newBudget = currentBudget + growBudget

         ' Set new Value to DatSource
         For Each row As DataRow In mBudgetList.Rows
            ' Rows are matched by the hidden key in column 0 rather than by position. The first
            ' match wins.
            If row("KostenstelleEnum").Equals(mDgvBudget(0, i).Value) Then
               row("CurrentBudget") = currentBudget
               row("GrowBudget") = growBudget
               row("NewBudget") = newBudget
               Exit For
            End If
         Next

         totalCurrentBudget += currentBudget
         totalGrowBudget += growBudget
         totalNewBudget += newBudget
      Next

      ' Get Index last Cell
      Dim iLastRow As Integer = mDgvBudget.Rows.Count - 1

      ' Set Total
      If mDgvBudget.Item(0, iLastRow).Value.Equals("-1") Then
         mDgvBudget.Rows.Item(iLastRow).DefaultCellStyle.BackColor = Color.DarkOrange

         ' Add total to Budget DataSource
         ' There is no Exit For here, so every table row with key "-1" receives the totals.
         For Each row As DataRow In mBudgetList.Rows
            If row("KostenstelleEnum").Equals(mDgvBudget.Item(0, iLastRow).Value) Then
               row("CurrentBudget") = totalCurrentBudget
               row("GrowBudget") = totalGrowBudget
               row("NewBudget") = totalNewBudget
            End If
         Next
      End If

      ' Set Formated foreach row
      ' foreach row in Datasource
      Dim iGridRow As Integer = 0

      ' The table row number doubles as the grid row index, so this relies on the grid rows
      ' staying in the same order as mBudgetList.
      For Each row As DataRow In mBudgetList.Rows
         CellFormatting(CDbl(row("CurrentBudget")), 2, iGridRow)
         CellFormatting(CDbl(row("GrowBudget")), 3, iGridRow)
         CellFormatting(CDbl(row("NewBudget")), 4, iGridRow)

         iGridRow += 1
      Next

      ' Set Formated Total
      CellFormatting(totalCurrentBudget, 2, iLastRow)
      CellFormatting(totalGrowBudget, 3, iLastRow)
      CellFormatting(totalNewBudget, 4, iLastRow)

      ' Activate Button Oder
      ActivateButton()
   End Sub

   Private Sub SetStandards()
      ' Replaces the grid's data source, so it also serves to reload balances after an order;
      ' the new columns then need their headline and totals again.
      mBudgetList = clsPartner.GetAllBudget(pLogin)

      With mDgvBudget
         .DataSource = mBudgetList
      End With
   End Sub

   Private Sub SetAndFillDataGridHeadline()
      With mDgvBudget
         'Column Header
         .Columns.Item("KostenstelleEnum").HeaderText = String.Empty
         .Columns.Item("ArtikelBez").HeaderText = "Dienstart"
         .Columns.Item("CurrentBudget").HeaderText = "Aktuelles Guthaben"
         .Columns.Item("GrowBudget").HeaderText = "Erhöhung des Guthabens"
         .Columns.Item("NewBudget").HeaderText = "Guthaben nach Erhöhung"
         ' Set ReadOnly
         .Columns.Item(0).ReadOnly = True
         .Columns.Item(1).ReadOnly = True
         .Columns.Item(2).ReadOnly = True
         ' Only the increase column can be edited. The other values are loaded or computed.
         .Columns.Item(3).ReadOnly = False
         .Columns.Item(4).ReadOnly = True

         ' Column 0 holds the key used for matching rows and for finding the total row, so it
         ' stays hidden but is not removed.
         .Columns.Item(0).Visible = False

         ' Set right oriented
         .RightToLeft = Windows.Forms.RightToLeft.No

         ' set ToolTip Column
         For i As Integer = 1 To .ColumnCount - 1
            .Columns.Item(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns.Item(i).ToolTipText = String.Empty
            If i = 3 Then
               .Columns.Item(i).DefaultCellStyle.BackColor = Color.Beige
            End If
         Next
      End With

      'foreach rows
      For i As Integer = 0 To mDgvBudget.RowCount - 1
         ' Foreach Columns
         For iColumn As Integer = 2 To mDgvBudget.ColumnCount - 1
            ' Convert to Double, in the current culture the values were written in
            Dim cellValue As Double = Double.Parse(CStr(mDgvBudget(iColumn, i).Value), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CurrentCulture)
            ' Set Formated
            CellFormatting(cellValue, iColumn, i)

         Next
      Next

      ' set Sort Mode
      mDgvBudget.Columns.Item(1).SortMode = DataGridViewColumnSortMode.NotSortable
      ' Keeping the visible columns unsortable holds grid row i and mBudgetList row i together,
      ' which CalculateGrid needs.
      mDgvBudget.Columns.Item(2).SortMode = DataGridViewColumnSortMode.NotSortable
      mDgvBudget.Columns.Item(3).SortMode = DataGridViewColumnSortMode.NotSortable
      mDgvBudget.Columns.Item(4).SortMode = DataGridViewColumnSortMode.NotSortable

   End Sub

   Private Sub OrderBudget()
      ' The amount shown is the sum of the increases, not the balance after the increase.
      Dim resultDialog As DialogResult = MessageBox.Show(String.Format("Wollen Sie jetzt unwiderruflich ein Guthaben{0}in Höhe von insgesamt {1} hochladen?", Environment.NewLine, String.Format(My.Resources.Forms.Text_Euroformat, GetNewBudget().ToString("N2"))), "Guthaben hochladen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

      If resultDialog.Equals(DialogResult.Yes) Then
         CreateOrder()
      Else
         ' do nothing
      End If
   End Sub

   Private Function CreateOrder() As Boolean
      ' Get DataTable
      Dim resultDt As DataTable = clsPartner.CreateBudget(pLogin, mBudgetList)

      ' Get Result
      If resultDt.Rows.Count >= 1 Then
         ' Refresh Datagrid
         SetStandards()
         SetAndFillDataGridHeadline()
         CalculateGrid()

         ' Re-evaluated against the freshly loaded balances.
         ActivateButton()

         Dim invoiceGuid As Guid

         For Each row As DataRow In resultDt.Rows

            ' When several rows come back, only the last row's invoice is downloaded. A value
            ' that is not a GUID throws here.
            invoiceGuid = New Guid(row.Item("invoiceguid").ToString)

         Next

         Dim invoicePath As String = clsSchrift.DownloadInvoice(pLogin, invoiceGuid)
         Dim invoiceExists As Boolean = System.IO.File.Exists(invoicePath)

         ' The invoice view and note appear only if the downloaded file exists. Otherwise
         ' nothing is shown.
         If invoiceExists = True Then
            With Me.mWebBrowserInvoice
               .Visible = True
               .Url = New Uri(invoicePath)
            End With
            Me.mGroupBoxInvoiceInfo.Visible = True
            Me.mGroupBoxInvoiceInfo.Text = My.Resources.Forms.text_OrderGroupTitle
            mLblInvoiceInfo.Text = String.Format(My.Resources.Forms.Text_OrderCreateInfo, Environment.NewLine)
            mLblInvoiceInfo.Visible = True
         End If

      Else
         ' An empty result only hides the invoice view, and no message is shown.
         With Me.mWebBrowserInvoice
            .Visible = False
         End With

      End If

   End Function

#Region "Budget"
   Private Function GetNewBudget() As Double
      Dim sumBudget As Double = 0

      ' Sums only the increases and leaves out the total row keyed "-1". Any value that won't
      ' convert resets the running sum to 0 and the loop goes on, so increases of 10, "x" and 5
      ' give 5.
      If mBudgetList IsNot Nothing AndAlso mBudgetList.Rows.Count > 0 Then
         For Each row As DataRow In mBudgetList.Rows
            If Not row("KostenstelleEnum").Equals("-1") Then
               Try
                  sumBudget += Convert.ToDouble(row("GrowBudget").ToString)
               Catch ex As Exception
                  sumBudget = 0
               End Try
            End If
         Next
      End If

      Return sumBudget
   End Function

   Private Sub EditItem()

   End Sub


   Private Sub DeleteItems()

   End Sub

#End Region

#End Region

End Class
