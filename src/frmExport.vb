' A Windows Forms dialog that lets the user pick an export format and writes a DataTable either
' through an Excel export class or as an XML file. The constructors store the login and, in the
' second overload, the table, header list, format list and preselected format. On Load, the format
' combo is filled from the enum values other than Undefined, and the default is preselected. The
' export button casts the combo's value back to the enum and calls ExportToExcel or ExportToXml;
' any other value shows a warning. The Boolean each export returns is discarded by the click
' handler.
#Region "Usings"

Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.XPath
Imports System.Xml.Xsl


#End Region

Public Class frmExport

#Region "Private Members"

    Private clsC As New ClientTerminal.Schnittstelle.WebService.AppService.Partner.clsPartner
    Private pLogin As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin
    Private clsf As New ClientTerminal.Standard.Funktionen

    ''' <summary>
    ''' Table, header list and format list are assigned only by the second constructor and are
    ''' passed unchanged to the Excel exporter.
    ''' </summary>
    Private mExportList As DataTable
    Private mHeader As List(Of String)
    ''' <summary>
    ''' ExportToXml splits each entry on ';' and converts the first part to Int32, so entries are
    ''' expected as "number;text".
    ''' </summary>
    Private mFormat As List(Of String)
    ''' <summary>
    ''' When this is Undefined, which includes the first constructor's default, the combo keeps
    ''' whatever item binding selects first.
    ''' </summary>
    Private mStandardExportTyp As Common.Enumeration.Exporttyp

#End Region

    ''' <summary>
    ''' Leaves the export table Nothing, so the Excel path shows the no-jobs message and the XML
    ''' path returns False without writing anything.
    ''' </summary>
    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin)
        pLogin = clsL
        InitializeComponent()
    End Sub

    Public Sub New(ByVal clsL As Schnittstelle.WebService.AppService.Login.clsLogin,
                   ByVal aFiles As DataTable,
                   ByVal aHeader As List(Of String),
                   ByVal aFormat As List(Of String),
                   ByVal aStandardExportTyp As Common.Enumeration.Exporttyp)
        pLogin = clsL
        InitializeComponent()
        mExportList = aFiles
        mHeader = aHeader
        mFormat = aFormat
        mStandardExportTyp = aStandardExportTyp
    End Sub

    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PrepareGui()

    End Sub

#Region "Private Methods"
    ''' <summary>
    ''' Runs from Load, after InitializeComponent in the constructor has created the controls it
    ''' sets captions and images on.
    ''' </summary>
    Private Sub PrepareGui()

        Icon = My.Resources.Images.AppconIcon

        Text = My.Resources.Forms.frmExport_Title
        mBtnExportieren.Text = My.Resources.Forms.Text_Exportieren
        mBtnSchliessen.Text = My.Resources.Forms.Text_Schliessen
        mLblExportierenInsFormat.Text = My.Resources.Forms.Text_DateiFormat
        mLblSmallInfo.Text = My.Resources.Forms.frmExport_SmallInfo

        clsf.SetButtonImage(mBtnExportieren, ClientTerminal.Common.Enumeration.ButtonImages.Export)
        clsf.SetButtonImage(mBtnSchliessen, ClientTerminal.Common.Enumeration.ButtonImages.Leave)

        SetAndFillExportBox()

    End Sub

    ''' <summary>
    ''' Both F1 and the title-bar help button route here, opening help for the Export page.
    ''' </summary>
    Private Sub StartHelper()

        Dim dlg As New Standard.Helper(Common.Enumeration.HelpPage.Export)

    End Sub

#End Region

#Region "Events"
    Private Sub FormKeyboard_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.F1
                StartHelper()
        End Select

    End Sub

    Private Sub frmExport_HelpButtonClicked(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.HelpButtonClicked

        StartHelper()

    End Sub
#End Region

#Region "Exportbox"
    ''' <summary>
    ''' Builds the binding table for the combo: an Int32 value column and a text column.
    ''' </summary>
    Private Sub SetAndFillExportBox()

        Dim dtExportTypen As New DataTable
        With dtExportTypen
            .Columns.Add("value", GetType(Int32))
            .Columns.Add("text")
        End With

        Dim eType As ClientTerminal.Common.Enumeration.Exporttyp
        ' With, say, enum members Undefined, Excel and XML, two rows are added and Undefined is
        ' never offered to the user.
        For Each eType In System.Enum.GetValues(GetType(ClientTerminal.Common.Enumeration.Exporttyp))
            If Not eType.Equals(Common.Enumeration.Exporttyp.Undefined) Then
                Dim dr As DataRow = dtExportTypen.NewRow
                ' The value is stored as Int32 so that the SelectedValue set below and the CType in
                ' mBtnExportieren_Click compare by number. The enum name itself is the display text.
                dr(0) = Convert.ToInt32(eType)
                dr(1) = eType.ToString
                dtExportTypen.Rows.Add(dr)
            End If
        Next

        ' The combo is bound only when at least one selectable format exists; otherwise it stays
        ' empty.
        If dtExportTypen.Rows.Count > 0 Then
            With mcbExportFormat
                .DataSource = dtExportTypen
                .ValueMember = dtExportTypen.Columns(0).ToString
                .DisplayMember = dtExportTypen.Columns(1).ToString
            End With

            If Not mStandardExportTyp.Equals(Common.Enumeration.Exporttyp.Undefined) Then
                mcbExportFormat.SelectedValue = Convert.ToInt32(mStandardExportTyp)
            Else
                'default item
            End If
        End If

    End Sub

#End Region


    Private Sub mBtnSchliessen_Click(sender As System.Object, e As System.EventArgs) Handles mBtnSchliessen.Click

        Me.Close()

    End Sub

    Private Sub mBtnExportieren_Click(sender As System.Object, e As System.EventArgs) Handles mBtnExportieren.Click

        ' SelectedValue is the boxed Int32 from the value column; if nothing is selected it is
        ' Nothing, which CType turns into the enum's zero value.
        Dim enumSelected As Common.Enumeration.Exporttyp = CType(mcbExportFormat.SelectedValue, Common.Enumeration.Exporttyp)

        Select Case enumSelected

            Case Common.Enumeration.Exporttyp.Excel
                ExportToExcel()

            Case Common.Enumeration.Exporttyp.XML
                ExportToXml()

            Case Else
                MessageBox.Show(My.Resources.Messages.FormatUngueltig_MsgText, My.Resources.Messages.FormatUngueltig_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Select

    End Sub

#Region "Export"
    ''' <summary>
    ''' Returns the exporter's result only when Excel is not running and the table has rows; every
    ''' other path shows a message and returns False.
    ''' </summary>
    Private Function ExportToExcel() As Boolean

        Dim ret As Boolean = False

        'overkill but..
        If Not clsf.CheckProcessIsRun(ClientTerminal.Common.Enumeration.ProcessName.excel) Then

            ' mExportList is set only by the second constructor. With the first constructor it
            ' stays Nothing, which counts as no job here and in ExportToXml.
            If mExportList Is Nothing OrElse mExportList.Rows.Count <= 0 Then
                'kein einziger job at all > text anpassen
                MessageBox.Show(
                    String.Format("{1}{0}{2}{0}{3}", Environment.NewLine,
                                  My.Resources.Messages.NoJobsExists_MsgText,
                                  My.Resources.Messages.JobsHinzufuegen_MsgText,
                                  My.Resources.Messages.JobErneutStarten_MsgText),
                                  My.Resources.Messages.NoJobsExists_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                'nur eine datei also daten vorhanden daher anderer grund
            ElseIf mExportList.Rows.Count <= 0 Then
                'kein Vergleich steht noch aus
                MessageBox.Show(
                    String.Format(My.Resources.Messages.NoData_MsgText, Environment.NewLine),
                    My.Resources.Messages.NoData_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Else

                ' Receives the table together with the header and format lists unchanged.
                Dim clsE As New AppService.Office.clsExcelExport
                ret = clsE.ExcelExport(mExportList, mHeader, mFormat)

            End If

        Else
            'excel is running also cannot ste file open > meldungen anzeigen

            MessageBox.Show(String.Format(My.Resources.Messages.Excelbeenden_MsgText, Environment.NewLine),
                            My.Resources.Messages.Excelbeenden_MsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If


        Return ret

    End Function

    ''' <summary>
    ''' Copies the table into a fresh one with columns of the default type, then wraps it as XML and
    ''' saves it where the user chooses; returns True only after a save.
    ''' </summary>
    Private Function ExportToXml() As Boolean

        Dim ret As Boolean = False
        Dim dst As New DataTable

        If mExportList Is Nothing Then
            Return ret
        End If

        ' Columns are recreated by name only, so the copy does not carry the source column types.
        For i As Integer = 0 To mExportList.Columns.Count - 1
            dst.Columns.Add(mExportList.Columns.Item(i).ToString)
        Next

        If dst.Columns.Count <= 0 Then
            Return ret
        End If

        ' Guards against a mismatch between the copied and source column counts before rows are
        ' imported by position.
        If Not dst.Columns.Count.Equals(mExportList.Columns.Count) Then
            Return ret
        End If

        For Each dR As DataRow In mExportList.Rows
            dst.ImportRow(dR)
        Next

        ' A non-numeric first part or an entry without ';' throws here, because the conversion and
        ' indexing sit outside the Try.
        If Not mFormat Is Nothing Then
            For Each item As String In mFormat
                Dim arrWerte As Array = item.Split(";"c)
                Dim iRow As Integer = Convert.ToInt32(arrWerte(0))
                Dim sHead As String = CStr(arrWerte(1))

                Try
                    For Each dR As DataRow In dst.Rows

                    Next
                Catch ex As Exception

                End Try
            Next
        End If

        ' Only the inner XML of the returned element is reused; it is placed under a new
        ' DataExport root with a UTF-8 declaration, and LoadXml throws if that text is not
        ' well-formed.
        Dim xmlExport As XmlElement = clsf.DataTable2XML(dst, "DataExport")

        Dim xmlDoc As New XmlDocument
        xmlDoc.LoadXml(String.Format("{0}{1}{2}", _
                                     "<?xml version=""1.0"" encoding=""UTF-8""?><DataExport>", _
                                     xmlExport.InnerXml, _
                                     "</DataExport>"))

        If xmlDoc.InnerXml.Length <= 0 Then
            Return False
        End If


        ' The default name is built from the current time with zero-padding, so year Y, month 3,
        ' day 5, hour 9, minute 7 gives "Y-03-05 09.07.xml".
        Dim sDateiname As String = String.Empty
        Dim dJetzt As Date

        dJetzt = Now()

        sDateiname &= String.Format("{0}-", dJetzt.Year)
        sDateiname &= String.Format("{0}-", IIf(dJetzt.Month < 10, String.Format("0{0}", dJetzt.Month), dJetzt.Month))
        sDateiname &= String.Format("{0} ", IIf(dJetzt.Day < 10, String.Format("0{0}", dJetzt.Day), dJetzt.Day))
        sDateiname &= String.Format("{0}.", IIf(dJetzt.Hour < 10, String.Format("0{0}", dJetzt.Hour), dJetzt.Hour))
        sDateiname &= String.Format("{0}.xml", IIf(dJetzt.Minute < 10, String.Format("0{0}", dJetzt.Minute), dJetzt.Minute))

        With mSaveFileDialog
            .Title = "XML-Export"
            .Filter = "XML Exportdatei (*.xml) |*.xml"
            .FileName = sDateiname

            ' Cancelling the dialog skips the save and leaves the result False.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim sDateipfad As String = .FileName
                xmlDoc.Save(sDateipfad)

                Dim res As DialogResult = MessageBox.Show(My.Resources.Messages.OeffnenDatei_MsgText, My.Resources.Messages.OeffnenDatei_MsgTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If res = Windows.Forms.DialogResult.Yes Then
                    ' Starting a file path opens it with the program the shell associates with
                    ' .xml.
                    Process.Start(sDateipfad)
                End If

                ' Success is reported after the save whether or not the user chose to open the
                ' file.
                ret = True
            End If

        End With

        Return ret

    End Function

#End Region

End Class
