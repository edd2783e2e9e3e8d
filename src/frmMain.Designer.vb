<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.MenuBar = New System.Windows.Forms.MenuStrip
		Me.miTools = New System.Windows.Forms.ToolStripMenuItem
		Me.miOptions1 = New System.Windows.Forms.ToolStripMenuItem
		Me.miOptionsEN2 = New System.Windows.Forms.ToolStripMenuItem
		Me.btnTest = New System.Windows.Forms.Button
		Me.miOptionsFA2 = New System.Windows.Forms.ToolStripMenuItem
		Me.MenuBar.SuspendLayout()
		Me.SuspendLayout()
		'
		'MenuBar
		'
		Me.MenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miTools})
		Me.MenuBar.Location = New System.Drawing.Point(0, 0)
		Me.MenuBar.Name = "MenuBar"
		Me.MenuBar.Size = New System.Drawing.Size(284, 24)
		Me.MenuBar.TabIndex = 0
		Me.MenuBar.Text = "MenuStrip1"
		'
		'miTools
		'
		Me.miTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miOptions1, Me.miOptionsEN2, Me.miOptionsFA2})
		Me.miTools.Name = "miTools"
		Me.miTools.Size = New System.Drawing.Size(48, 20)
		Me.miTools.Text = "&Tools"
		'
		'miOptions1
		'
		Me.miOptions1.Name = "miOptions1"
		Me.miOptions1.Size = New System.Drawing.Size(163, 22)
		Me.miOptions1.Text = "Options - &1 ..."
		'
		'miOptionsEN2
		'
		Me.miOptionsEN2.Name = "miOptionsEN2"
		Me.miOptionsEN2.Size = New System.Drawing.Size(163, 22)
		Me.miOptionsEN2.Text = "Options - &2 ... EN"
		'
		'btnTest
		'
		Me.btnTest.Location = New System.Drawing.Point(12, 35)
		Me.btnTest.Name = "btnTest"
		Me.btnTest.Size = New System.Drawing.Size(150, 23)
		Me.btnTest.TabIndex = 1
		Me.btnTest.Text = "&Test Connection"
		Me.btnTest.UseVisualStyleBackColor = True
		'
		'miOptionsFA2
		'
		Me.miOptionsFA2.Name = "miOptionsFA2"
		Me.miOptionsFA2.Size = New System.Drawing.Size(163, 22)
		Me.miOptionsFA2.Text = "Options - &2 ... FA"
		'
		'frmMain
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(284, 264)
		Me.Controls.Add(Me.btnTest)
		Me.Controls.Add(Me.MenuBar)
		Me.MainMenuStrip = Me.MenuBar
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "SqlConnectionString"
		Me.MenuBar.ResumeLayout(False)
		Me.MenuBar.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private WithEvents miOptionsEN2 As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents MenuBar As System.Windows.Forms.MenuStrip
	Private WithEvents miTools As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents miOptions1 As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents btnTest As System.Windows.Forms.Button
	Private WithEvents miOptionsFA2 As System.Windows.Forms.ToolStripMenuItem

End Class
