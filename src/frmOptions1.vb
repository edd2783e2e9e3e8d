' Dialog for editing the server, database and credentials of a SQL Server connection string, held
' in a SqlConnectionStringBuilder. Setting ConnectionString parses it and fills the text boxes; OK
' writes the boxes back, so keywords not shown pass through unchanged.
Imports System.Data.SqlClient

Public Class frmOptions1

#Region " Declarations "

	Private m_ConnectionString As New SqlConnectionStringBuilder()

#End Region

	Public Property ConnectionString() As String
		Get
			Return Me.m_ConnectionString.ConnectionString
		End Get
		Set(ByVal Value As String)
			Me.m_ConnectionString.ConnectionString = Value

			Me.f_Server.Text = Me.m_ConnectionString.DataSource
			Me.f_Database.Text = Me.m_ConnectionString.InitialCatalog
			Me.f_Username.Text = Me.m_ConnectionString.UserID
			Me.f_Password.Text = Me.m_ConnectionString.Password

		End Set
	End Property

	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

		Me.m_ConnectionString.DataSource = Me.f_Server.Text
		Me.m_ConnectionString.InitialCatalog = Me.f_Database.Text

		' A blank user name switches to Windows authentication and clears any stored credentials;
		' otherwise the typed user and password are kept in the string.
		If String.IsNullOrEmpty(Me.f_Username.Text) Then
			Me.m_ConnectionString.UserID = String.Empty
			Me.m_ConnectionString.Password = String.Empty
			Me.m_ConnectionString.IntegratedSecurity = True
			Me.m_ConnectionString.PersistSecurityInfo = False

		Else
			Me.m_ConnectionString.UserID = Me.f_Username.Text
			Me.m_ConnectionString.Password = Me.f_Password.Text
			Me.m_ConnectionString.IntegratedSecurity = False
			Me.m_ConnectionString.PersistSecurityInfo = True

		End If

		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()

	End Sub

	''' <summary>
	''' DialogResult is not set, so ShowDialog reports Cancel and the caller discards the edits.
	''' </summary>
	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

End Class
