' Reads a login's bank details from the company service as XML and turns them into a four-column
' DataTable with one row for each child element. The constructor stores a login, but
' GetBankverbindung uses the login passed to it.
Option Strict On
Option Explicit On

Imports ClientTerminal.Schnittstelle.WebService.AppService.Login

Imports System
Imports System.Data

Namespace AppService.JobService.Company
    Public Class clsCompany
        Private clsf As New Standard.Funktionen
        Private clsIPartner As New Schnittstelle.WebService.AppService.Partner.clsPartner
        Private clsISchrift As New Schnittstelle.WebService.AppService.Schrift.clsSchrift
        Private clsICompany As New Schnittstelle.WebService.AppService.Company.clsCompany

        Private mLogin As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin

        Private Property Login() As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin
            Get
                Return mLogin
            End Get
            Set(ByVal value As ClientTerminal.Schnittstelle.WebService.AppService.Login.clsLogin)
                mLogin = value
            End Set
        End Property

        ''' <summary>
        ''' Keeps the login in the private property; no method here reads it back.
        ''' </summary>
        Public Sub New(ByVal aLogin As Schnittstelle.WebService.AppService.Login.clsLogin)
            Login = aLogin
        End Sub

#Region "Web Services Methods"
        ''' <summary>
        ''' Lowercase XML attribute names map to mixed-case columns, and id is parsed as an Integer
        ''' before it goes into a String column, so an id of "007" is stored as "7".
        ''' </summary>
        Public Function GetBankverbindung(ByVal aLogin As clsLogin) As System.Data.DataTable
            Dim xmlBankverbindung As System.Xml.XmlElement = clsICompany.GetBankverbindung(aLogin)

            Dim table As New DataTable
            table.Columns.Add("id")
            table.Columns.Add("BankBez")
            table.Columns.Add("BLZ")
            table.Columns.Add("Kto")
            Dim theBankBez As String
            Dim theBLZ As String
            Dim theKto As String
            Dim theId As Integer

            ' An XML element with no children gives an empty table that still has its columns; a
            ' missing attribute or a non-numeric id throws, and then no table is returned.
            For Each xmlnode As System.Xml.XmlNode In xmlBankverbindung.ChildNodes
                theId = CType(xmlnode.Attributes.GetNamedItem("id").InnerText, Integer)
                theBankBez = xmlnode.Attributes.GetNamedItem("bankbez").InnerText
                theBLZ = xmlnode.Attributes.GetNamedItem("blz").InnerText
                theKto = xmlnode.Attributes.GetNamedItem("kto").InnerText

                Dim row As System.Data.DataRow

                row = table.NewRow
                row.Item("id") = theId
                row.Item("BankBez") = theBankBez
                row.Item("BLZ") = theBLZ
                row.Item("Kto") = theKto

                table.Rows.Add(row)
            Next

            Return table
        End Function
#End Region
    End Class
End Namespace
