' Stand-in for the GHDiamond editor control library, which is not to be had here: a plain
' connection-string editor with only the members that frmOptions2 calls.

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Edits a SQL Server connection string in plain fields: server, authentication, login,
''' database and attach-database file.
''' </summary>
Public Class SqlServerConnectionStringEditor
	Inherits UserControl
	Implements ISupportInitialize

#Region " Declarations "

	''' <summary>
	''' The builder keeps keys that have no field here, so they survive a round trip.
	''' </summary>
	Private m_ConnectionString As New SqlConnectionStringBuilder()
	Private m_ShowAttachDatabase As Boolean = True

	Private WithEvents f_Authentication As ComboBox
	Private f_Server, f_Username, f_Password, f_Database, f_AttachDatabase As TextBox
	Private m_AttachDatabaseLabel As Label
	Private m_Labels As New List(Of Label)
	Private m_Fields As New List(Of Control)

#End Region

#Region " Initialisation "

	Public Sub New()
		MyBase.New()
		Me.InitializeComponent()
	End Sub

	Private Sub InitializeComponent()
		Me.f_Server = Me.AddField("&Server:", "f_Server")
		Me.f_Authentication = New ComboBox
		Me.f_Authentication.Name = "f_Authentication"
		Me.f_Authentication.DropDownStyle = ComboBoxStyle.DropDownList
		Me.f_Authentication.Items.AddRange(New Object() {"Windows Authentication", "SQL Server Authentication"})
		Me.AddRow("&Authentication:", Me.f_Authentication)
		Me.f_Username = Me.AddField("&User name:", "f_Username")
		Me.f_Password = Me.AddField("&Password:", "f_Password")
		Me.f_Password.UseSystemPasswordChar = True
		Me.f_Database = Me.AddField("&Database name:", "f_Database")
		Me.f_AttachDatabase = Me.AddField("Attach a database &file:", "f_AttachDatabase")
		Me.m_AttachDatabaseLabel = Me.m_Labels(Me.m_Labels.Count - 1)

		Me.Name = "SqlServerConnectionStringEditor"
		Me.f_Authentication.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Adds a row with a label and a text box, and returns the text box.
	''' </summary>
	Private Function AddField(ByVal label As String, ByVal name As String) As TextBox
		Dim f As New TextBox
		f.Name = name
		Me.AddRow(label, f)
		Return f
	End Function

	Private Sub AddRow(ByVal label As String, ByVal field As Control)
		Dim lbl As New Label
		lbl.Text = label
		Me.m_Labels.Add(lbl)
		Me.m_Fields.Add(field)
		Me.Controls.Add(lbl)
		Me.Controls.Add(field)
	End Sub

	Public Sub BeginInit() Implements ISupportInitialize.BeginInit
		Me.SuspendLayout()
	End Sub

	Public Sub EndInit() Implements ISupportInitialize.EndInit
		Me.ResumeLayout()
	End Sub

#End Region

#Region " Layout "

	''' <summary>
	''' Lays out a row a field with its label before it; the rows mirror when RightToLeft is Yes.
	''' </summary>
	Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
		MyBase.OnLayout(e)
		Dim labelWidth As Integer = 130
		Dim fieldWidth As Integer = Math.Max(0, Me.ClientSize.Width - labelWidth - 3)
		Dim mirrored As Boolean = Me.RightToLeft = RightToLeft.Yes
		For i As Integer = 0 To Me.m_Fields.Count - 1
			Dim top As Integer = 3 + i * 28
			Me.m_Labels(i).SetBounds(If(mirrored, fieldWidth + 3, 0), top + 3, labelWidth, 20)
			Me.m_Labels(i).TextAlign = If(mirrored, Drawing.ContentAlignment.MiddleRight, Drawing.ContentAlignment.MiddleLeft)
			Me.m_Fields(i).SetBounds(If(mirrored, 0, labelWidth), top, fieldWidth, 24)
		Next
	End Sub

	Protected Overrides Sub OnRightToLeftChanged(ByVal e As EventArgs)
		MyBase.OnRightToLeftChanged(e)
		Me.PerformLayout()
	End Sub

#End Region

#Region " Properties "

	Public Property ConnectionString() As String
		Get
			Me.SetKey("Data Source", Me.f_Server.Text)
			Me.m_ConnectionString.IntegratedSecurity = Me.IsWindowsAuthentication
			If Me.IsWindowsAuthentication Then
				' Windows authentication carries no credentials.
				Me.m_ConnectionString.Remove("User ID")
				Me.m_ConnectionString.Remove("Password")
			Else
				Me.SetKey("User ID", Me.f_Username.Text)
				Me.SetKey("Password", Me.f_Password.Text)
			End If
			Me.SetKey("Initial Catalog", Me.f_Database.Text)
			Me.SetKey("AttachDbFilename", Me.f_AttachDatabase.Text)
			Return Me.m_ConnectionString.ConnectionString
		End Get
		Set(ByVal Value As String)
			' Parsing happens here; an invalid string throws before any field is filled.
			Me.m_ConnectionString.ConnectionString = Value

			Me.f_Server.Text = Me.m_ConnectionString.DataSource
			Me.f_Authentication.SelectedIndex = If(Me.m_ConnectionString.IntegratedSecurity, 0, 1)
			Me.f_Username.Text = Me.m_ConnectionString.UserID
			Me.f_Password.Text = Me.m_ConnectionString.Password
			Me.f_Database.Text = Me.m_ConnectionString.InitialCatalog
			Me.f_AttachDatabase.Text = Me.m_ConnectionString.AttachDBFilename
		End Set
	End Property

	''' <summary>
	''' Shows or hides the attach-database row.
	''' </summary>
	<DefaultValue(True)> _
	Public Property ShowAttachDatabase() As Boolean
		Get
			Return Me.m_ShowAttachDatabase
		End Get
		Set(ByVal Value As Boolean)
			Me.m_ShowAttachDatabase = Value
			Me.m_AttachDatabaseLabel.Visible = Value
			Me.f_AttachDatabase.Visible = Value
		End Set
	End Property

	Private ReadOnly Property IsWindowsAuthentication() As Boolean
		Get
			Return Me.f_Authentication.SelectedIndex = 0
		End Get
	End Property

#End Region

	''' <summary>
	''' Writes a field's text under its key, or drops the key when the field is empty.
	''' </summary>
	Private Sub SetKey(ByVal key As String, ByVal text As String)
		If String.IsNullOrEmpty(text) Then
			Me.m_ConnectionString.Remove(key)
		Else
			Me.m_ConnectionString(key) = text
		End If
	End Sub

	Private Sub f_Authentication_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles f_Authentication.SelectedIndexChanged
		' User name and password are in use only with SQL Server authentication.
		Me.f_Username.Enabled = Not Me.IsWindowsAuthentication
		Me.f_Password.Enabled = Not Me.IsWindowsAuthentication
	End Sub

End Class
