Imports System.Linq
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would: menus, fields and buttons, with dialogs answered
''' from inside the modal loop that shows them.
''' </summary>
Friend Module UI

	''' <summary>
	''' Runs action on the first visible form of type T once it is shown.
	''' </summary>
	Friend Sub WhenShown(Of T As Form)(ByVal action As Action(Of T), Optional ByVal other As Form = Nothing)
		Dim timer As New Timer With {.Interval = 50}
		AddHandler timer.Tick, Sub()
								   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
									   If TypeOf f Is T AndAlso f.Visible AndAlso f IsNot other Then
										   timer.Dispose()
										   action(CType(f, T))
										   Return
									   End If
								   Next
							   End Sub
		timer.Start()
	End Sub

	''' <summary>
	''' Clicks item i of the Tools menu.
	''' </summary>
	Friend Sub ClickMenu(ByVal frm As Form, ByVal i As Integer)
		CType(frm.MainMenuStrip.Items(0), ToolStripMenuItem).DropDownItems(i).PerformClick()
	End Sub

	Friend Function Find(ByVal parent As Control, ByVal name As String) As Control
		Return parent.Controls.Find(name, True)(0)
	End Function

	Friend Sub Click(ByVal parent As Control, ByVal name As String)
		CType(Find(parent, name), Button).PerformClick()
	End Sub

	''' <summary>
	''' The string the main window holds.
	''' </summary>
	Friend Property Held(ByVal frm As frmMain) As String
		Get
			Return CStr(HeldField.GetValue(frm))
		End Get
		Set(ByVal Value As String)
			HeldField.SetValue(frm, Value)
		End Set
	End Property

	Private ReadOnly HeldField As FieldInfo = GetType(frmMain).GetField("m_ConnectionString", BindingFlags.NonPublic Or BindingFlags.Instance)

	''' <summary>
	''' The program's settings, where the string is saved.
	''' </summary>
	Friend ReadOnly Property Settings() As Global.SqlConnectionString.My.MySettings
		Get
			Return Global.SqlConnectionString.My.MySettings.Default
		End Get
	End Property

	''' <summary>
	''' frmMain's saved-string property, which the options dialogs write through.
	''' </summary>
	Friend ReadOnly CSSave As PropertyInfo = GetType(frmMain).GetProperty("CSSave", BindingFlags.NonPublic Or BindingFlags.Static)

End Module
