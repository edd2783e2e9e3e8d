Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text
Imports System.Threading

Public Class FormsTests

	<Fact>
	Public Sub Accepted_string_is_saved_encrypted_and_held_at_the_next_start()
		Using frm As New frmMain
			frm.Show()
			' The handler is queued before the menu click because the dialog runs modally: its
			' timer ticks inside the modal loop, and ClickMenu returns only after OK closes the
			' dialog.
			WhenShown(Of frmOptions1)(Sub(dlg)
										  Find(dlg, "f_Server").Text = "srv"
										  Find(dlg, "f_Database").Text = "db"
										  Find(dlg, "f_Username").Text = "usr"
										  Find(dlg, "f_Password").Text = "pwd"
										  Click(dlg, "btnOK")
									  End Sub)
			ClickMenu(frm, 0)
		End Using
		' The saved value is Base64; finding no "srv" in its decoded bytes shows the server name
		' is not stored as plain text.
		Assert.DoesNotContain("srv", Encoding.UTF8.GetString(Convert.FromBase64String(Settings.CSSave)))

		' The next start reads the settings from disk, and Main hands them to frmMain.
		Settings.Reload()
		Settings("ConnectionString") = Nothing
		Dim atStart As String = Nothing
		WhenShown(Of frmMain)(Sub(f)
								  atStart = Held(f)
								  f.Close()
							  End Sub)
		' Main blocks until the handler above records the held string and closes the form.
		frmMain.Main()
		Dim cs As New SqlConnectionStringBuilder(atStart)
		Assert.Equal({"srv", "db", "usr", "pwd"}, {cs.DataSource, cs.InitialCatalog, cs.UserID, cs.Password})
	End Sub

	<Fact>
	Public Sub Options1_sets_the_authentication_from_the_username_and_keeps_other_keys()
		Using frm As New frmMain
			frm.Show()
			' The string goes straight into frmMain's private field; the dialog has no Connect
			' Timeout field, so the asserts check that this key survives.
			Held(frm) = "Data Source=s;Initial Catalog=d;Connect Timeout=7"
			WhenShown(Of frmOptions1)(Sub(dlg)
										  Find(dlg, "f_Username").Text = "usr"
										  Find(dlg, "f_Password").Text = "pwd"
										  Click(dlg, "btnOK")
									  End Sub)
			ClickMenu(frm, 0)
			Dim cs As New SqlConnectionStringBuilder(Held(frm))
			Assert.Equal({"usr", "pwd", "False", "7"}, {cs.UserID, cs.Password, CStr(cs.IntegratedSecurity), CStr(cs.ConnectTimeout)})

			WhenShown(Of frmOptions1)(Sub(dlg)
										  ' An empty user name means integrated security with both
										  ' credentials dropped, so the builder reports "" for
										  ' each.
										  Find(dlg, "f_Username").Text = ""
										  Click(dlg, "btnOK")
									  End Sub)
			ClickMenu(frm, 0)
			cs = New SqlConnectionStringBuilder(Held(frm))
			Assert.Equal({"", "", "True", "7"}, {cs.UserID, cs.Password, CStr(cs.IntegratedSecurity), CStr(cs.ConnectTimeout)})
		End Using
	End Sub

	<Fact>
	Public Sub Options1_cancel_keeps_the_held_and_saved_string()
		Using frm As New frmMain
			frm.Show()
			Held(frm) = "Data Source=s"
			' The saved value is taken before the dialog so that Cancel can be shown to leave it
			' untouched.
			Dim saved As String = Settings.CSSave
			WhenShown(Of frmOptions1)(Sub(dlg)
										  Find(dlg, "f_Server").Text = "other"
										  Click(dlg, "btnCancel")
									  End Sub)
			ClickMenu(frm, 0)
			Assert.Equal("Data Source=s", Held(frm))
			Assert.Equal(saved, Settings.CSSave)
		End Using
	End Sub

	<Theory>
	<InlineData(1, RightToLeft.No)>
	<InlineData(2, RightToLeft.Yes)>
	Public Sub Options2_edits_the_string_in_the_editor(ByVal item As Integer, ByVal mirrored As RightToLeft)
		' Restored in Finally so that a culture change made while the dialog runs does not reach
		' later tests.
		Dim culture As CultureInfo = Thread.CurrentThread.CurrentUICulture
		Try
			Using frm As New frmMain
				frm.Show()
				Held(frm) = "Data Source=s;Initial Catalog=d;User ID=usr;Password=pwd"
				Dim shown As String() = Nothing
				Dim layout As RightToLeft
				WhenShown(Of frmOptions2)(Sub(dlg)
											  Dim scs As Control = Find(dlg, "SCS")
											  ' Read before the edit, to check that the held
											  ' string filled the editor's fields.
											  shown = {Find(scs, "f_Server").Text, Find(scs, "f_Database").Text, Find(scs, "f_Username").Text}
											  layout = scs.RightToLeft
											  Find(scs, "f_Database").Text = "d2"
											  Click(dlg, "btnOK")
										  End Sub)
				ClickMenu(frm, item)
				Assert.Equal({"s", "d", "usr"}, shown)
				Assert.Equal(mirrored, layout)
				Dim cs As New SqlConnectionStringBuilder(Held(frm))
				' The password is never shown or edited, yet it comes back, since only the
				' database field changed.
				Assert.Equal({"s", "d2", "usr", "pwd"}, {cs.DataSource, cs.InitialCatalog, cs.UserID, cs.Password})
			End Using
		Finally
			Thread.CurrentThread.CurrentUICulture = culture
		End Try
	End Sub

	<Fact>
	Public Sub Saving_clears_on_empty_and_reads_plain_text_back()
		' CSSave is static, so its target is Nothing; saving "" after a real value must leave the
		' setting empty.
		CSSave.SetValue(Nothing, "Data Source=s")
		CSSave.SetValue(Nothing, "")
		Assert.True(String.IsNullOrEmpty(Settings.CSSave))

		' Base64 of plain text, not encrypted, still reads back as the original string.
		Settings.CSSave = Convert.ToBase64String(Encoding.UTF8.GetBytes("Data Source=plain"))
		Assert.Equal("Data Source=plain", CSSave.GetValue(Nothing))
	End Sub

End Class
