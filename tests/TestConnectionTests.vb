Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class TestConnectionTests

	''' <summary>
	''' Starts the SQL Server stand-in once, on a free port, and returns that port.
	''' </summary>
	Private Shared ReadOnly Port As New Lazy(Of Integer)(Function()
															 Dim probe As New TcpListener(IPAddress.Loopback, 0)
															 probe.Start()
															 Dim free As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
															 probe.Stop()
															 Dim server As New Thread(Sub() SqlServer.SqlServer.Main({CStr(free), "sa", "secret", "demo"}))
															 server.IsBackground = True
															 server.Start()
															 ' The pause gives the server thread time to start
															 ' listening before the first connect.
															 Thread.Sleep(500)
															 Return free
														 End Function)

	<Theory>
	<InlineData("secret", "Report")>
	<InlineData("wrong", "Exception")>
	Public Sub Test_Connection_reports_the_login(ByVal password As String, ByVal caption As String)
		Using frm As New frmMain
			frm.Show()
			Held(frm) = "Data Source=127.0.0.1," & Port.Value & ";Initial Catalog=demo;User ID=sa;Password=" & password
			Dim shown As String = Nothing
			' Passing frm as other skips the main window, so the handler catches the first other
			' visible form, the box that btnTest opens.
			WhenShown(Of Form)(Sub(box)
								   shown = box.Text
								   box.Close()
							   End Sub, frm)
			Click(frm, "btnTest")
			Assert.Equal(caption, shown)
		End Using
	End Sub

End Class
