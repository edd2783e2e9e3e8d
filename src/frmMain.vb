' Main window that holds a SQL Server connection string, lets the user edit it through one of two
' options dialogs, tests it, and keeps it in user settings encrypted with DPAPI for the current
' Windows user. Main decrypts the saved value into the ConnectionString setting before the form is
' built, the constructor reads that setting, and each accepted dialog writes the new value back
' through CSSave.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text

Public Class frmMain

#Region " Declarations "

	Private m_ConnectionString As String

#End Region

#Region " Initialisation "

	Public Sub New()
		MyBase.New()

		''This call is required by the Windows Form Designer.
		Me.InitializeComponent()

		''Add any initialization after the InitializeComponent() call.
		Me.m_ConnectionString = My.Settings.ConnectionString

	End Sub

#End Region

	Private Sub miOptions1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miOptions1.Click

		Using frm As New frmOptions1
			frm.ConnectionString = Me.m_ConnectionString
			' Cancelling or closing the dialog returns here, so neither the field nor the saved
			' settings change.
			If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
				Return
			End If
			Me.m_ConnectionString = frm.ConnectionString

		End Using
		CSSave = Me.m_ConnectionString

	End Sub

	Private Sub miOptionsEN2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miOptionsEN2.Click
		' Sets the UI culture of the current thread before the shared handler creates frmOptions2,
		' so the dialog is built under that culture; the culture stays set afterwards.
		System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(1033)
		miOptions2_Click(sender, e)
	End Sub

	Private Sub miOptionsFA2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miOptionsFA2.Click
		System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(1065)
		miOptions2_Click(sender, e)
	End Sub

	Private Sub miOptions2_Click(ByVal sender As Object, ByVal e As EventArgs)

		Using frm As New frmOptions2
			frm.ConnectionString = Me.m_ConnectionString
			If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
				Return
			End If
			Me.m_ConnectionString = frm.ConnectionString

		End Using
		CSSave = Me.m_ConnectionString

	End Sub

	Private Sub btnTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTest.Click
		Try
			' Opening and then disposing the connection is the whole test; any failure in parsing
			' the string or opening the connection lands in the Catch.
			Using connection As New SqlConnection(Me.m_ConnectionString)
				connection.Open()
			End Using
			MessageBox.Show(Me, "Test connection succeeded.", "Report")
		Catch ex As Exception
			MessageBox.Show(Me, "Test connection failed because of an error in initializing provider." & vbCrLf & ex.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	#Region " Settings File Stuff "

	''' <summary>
	''' The stored form is Base64 of DPAPI-protected UTF-8 bytes tied to the current user; Nothing
	''' or empty clears the setting, and every set saves the settings at once.
	''' </summary>
	Private Shared Property CSSave() As String
		Set(ByVal Value As String)
			If String.IsNullOrEmpty(Value) Then
				My.Settings.CSSave = Nothing
			Else
				My.Settings.CSSave = Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(Value), Nothing, DataProtectionScope.CurrentUser))
			End If
			My.Settings.Save()
		End Set
		Get
			Dim strText As String = My.Settings.CSSave
			If String.IsNullOrEmpty(strText) Then Return Nothing
			Dim data As Byte() = Convert.FromBase64String(strText)
			Try
				Return Encoding.UTF8.GetString(ProtectedData.Unprotect(data, Nothing, DataProtectionScope.CurrentUser))
			Catch ex As CryptographicException
				Return Encoding.UTF8.GetString(data)
			End Try
		End Get
	End Property

#End Region

	''' --- --- --- --- --- --- --- --- DO NOT CLOSE THIS REGION --- --- --- --- --- --- --- --- 

#Region " Program Entry Point "

	''' <summary>
	''' The main entry point for the application.
	''' </summary>
	<STAThread()> Public Shared Sub Main()

		' Must run before New frmMain, because the constructor copies this setting into
		' m_ConnectionString.
		My.Settings("ConnectionString") = CSSave


		Application.EnableVisualStyles()
		Application.Run(New frmMain)

	End Sub

#End Region

End Class
