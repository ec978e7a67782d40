' A dialog that lists the current user's personal certificates in a grid and lets the user choose
' one. On load, cert is cleared and LoadingCerts opens the store and fills a DataTable bound to
' the grid, one row per certificate. OK maps the current grid row back to its certificate, then
' follows the Cancel path, which closes the store and the form. Afterwards ChosenCertificate holds
' the choice, or Nothing if the user cancelled or no row was current. The store stays open from
' load until either button is clicked.
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Permissions

Public Class CertificatePicker

	Private cert As X509Certificate2
	Private store As X509Store

	Public ReadOnly Property ChosenCertificate() As X509Certificate2
		Get
			Return cert
		End Get
	End Property

	Private Sub BtnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancel.Click
		store.Close()
		Close()
	End Sub

	Private Sub BtnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOk.Click
		' The table's rows are added in store order, so the position of the current row's data in the
		' table is its position in store.Certificates, also after the grid is sorted.
		If DgCerts.CurrentRow IsNot Nothing AndAlso Not (DgCerts.CurrentRow.Index < 0) Then cert = store.Certificates(DirectCast(DgCerts.DataSource, DataTable).Rows.IndexOf(DirectCast(DgCerts.CurrentRow.DataBoundItem, DataRowView).Row))
		BtnCancel_Click(sender, e)
	End Sub

	Private Sub CertificatePicker_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		' Cleared on every load so that a choice from an earlier showing of the form is not
		' returned after a cancel.
		cert = Nothing
		LoadingCerts()
	End Sub

	Private Sub LoadingCerts()
		Dim table As New DataTable()
		table.Columns.Add("Responável", GetType(String))
		table.Columns.Add("Emissor", GetType(String))
		table.Columns.Add("Válido a partir de", GetType(DateTime))
		table.Columns.Add("Válido até", GetType(DateTime))
		' Binding the table before the rows are added makes the grid build one column per table
		' column, which the width settings at the end depend on.
		DgCerts.DataSource = table
		Dim row As DataRow
		Dim i As Integer
		Dim permission As New StorePermission(StorePermissionFlags.AllFlags)
		store = New X509Store(StoreName.My, StoreLocation.CurrentUser)
		store.Open(OpenFlags.MaxAllowed)
		For i = 0 To store.Certificates.Count - 1
			row = table.NewRow()
			row(0) = FormatName(store.Certificates(i).GetNameInfo(X509NameType.SimpleName, False))
			row(1) = FormatIssuer(store.Certificates(i).Issuer)
			row(2) = store.Certificates(i).NotBefore
			row(3) = store.Certificates(i).NotAfter
			table.Rows.Add(row)
		Next
		' Widths are indexed in the table's column order: name, issuer, then the two validity
		' dates.
		DgCerts.Columns(0).Width = 180
		DgCerts.Columns(1).Width = 130
		DgCerts.Columns(2).Width = 115
		DgCerts.Columns(3).Width = 115
	End Sub

	Private Function FormatName(ByVal value As String) As String
		' Keeps only the text before the first colon, so "Name:12345" shows as "Name", while a
		' name without a colon is shown whole.
		Dim pos As Integer = value.IndexOf(":")
		If pos < 0 Then
			Return value
		Else
			Return Strings.Left(value, pos)
		End If
	End Function

	Private Function FormatIssuer(ByVal value As String) As String
		Dim cnPos As Integer = value.IndexOf("CN=")
		' An issuer without a common name is shown whole.
		If cnPos < 0 Then Return value
		' The common name runs up to the next comma or to the end. Mid is 1-based, so cnPos + 4 is
		' the first character after "CN=". For "CN=Acme CA, O=X", cnPos is 0 and commaPos is 10,
		' so the length is 10 - 0 - 3 = 7 and the result is "Acme CA".
		Dim commaPos As Integer = value.IndexOf(",", cnPos)
		If commaPos < 0 Then
			Return Mid(value, cnPos + 4)
		Else
			Return Mid(value, cnPos + 4, commaPos - cnPos - 3)
		End If
	End Function

	Private Structure MyGrid
		Public Col1 As String
		Public Col2 As String
		Public Col3 As DateTime
		Public Col4 As DateTime
	End Structure

End Class
