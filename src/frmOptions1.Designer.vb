<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions1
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
		Me.ContainerControl1 = New System.Windows.Forms.ContainerControl
		Me.btnOK = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.TC = New System.Windows.Forms.TabControl
		Me.tp_1 = New System.Windows.Forms.TabPage
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
		Me.f_Password = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.f_Server = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.f_Username = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.f_Database = New System.Windows.Forms.TextBox
		Me.tp_2 = New System.Windows.Forms.TabPage
		Me.ContainerControl1.SuspendLayout()
		Me.TC.SuspendLayout()
		Me.tp_1.SuspendLayout()
		Me.TableLayoutPanel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'ContainerControl1
		'
		Me.ContainerControl1.Controls.Add(Me.btnOK)
		Me.ContainerControl1.Controls.Add(Me.btnCancel)
		Me.ContainerControl1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.ContainerControl1.Location = New System.Drawing.Point(4, 427)
		Me.ContainerControl1.Name = "ContainerControl1"
		Me.ContainerControl1.Size = New System.Drawing.Size(351, 23)
		Me.ContainerControl1.TabIndex = 1
		'
		'btnOK
		'
		Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnOK.Location = New System.Drawing.Point(151, 0)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(100, 23)
		Me.btnOK.TabIndex = 1
		Me.btnOK.Text = "&OK"
		Me.btnOK.UseVisualStyleBackColor = True
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
		Me.btnCancel.Location = New System.Drawing.Point(251, 0)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(100, 23)
		Me.btnCancel.TabIndex = 0
		Me.btnCancel.Text = "&Cancel"
		Me.btnCancel.UseVisualStyleBackColor = True
		'
		'TC
		'
		Me.TC.Controls.Add(Me.tp_1)
		Me.TC.Controls.Add(Me.tp_2)
		Me.TC.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TC.Location = New System.Drawing.Point(4, 4)
		Me.TC.Name = "TC"
		Me.TC.SelectedIndex = 0
		Me.TC.Size = New System.Drawing.Size(351, 423)
		Me.TC.TabIndex = 0
		'
		'tp_1
		'
		Me.tp_1.Controls.Add(Me.TableLayoutPanel1)
		Me.tp_1.Location = New System.Drawing.Point(4, 22)
		Me.tp_1.Name = "tp_1"
		Me.tp_1.Padding = New System.Windows.Forms.Padding(6)
		Me.tp_1.Size = New System.Drawing.Size(343, 397)
		Me.tp_1.TabIndex = 0
		Me.tp_1.Text = "Connection"
		Me.tp_1.UseVisualStyleBackColor = True
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 3
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.f_Password, 1, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.f_Server, 1, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.f_Username, 1, 2)
		Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
		Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.f_Database, 1, 1)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 6)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 4
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(331, 125)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'f_Password
		'
		Me.f_Password.Dock = System.Windows.Forms.DockStyle.Top
		Me.f_Password.Location = New System.Drawing.Point(78, 96)
		Me.f_Password.Name = "f_Password"
		Me.f_Password.Size = New System.Drawing.Size(144, 20)
		Me.f_Password.TabIndex = 7
		Me.f_Password.UseSystemPasswordChar = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(3, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(41, 13)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "&Server:"
		'
		'f_Server
		'
		Me.f_Server.Dock = System.Windows.Forms.DockStyle.Top
		Me.f_Server.Location = New System.Drawing.Point(78, 3)
		Me.f_Server.Name = "f_Server"
		Me.f_Server.Size = New System.Drawing.Size(144, 20)
		Me.f_Server.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(3, 62)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(58, 13)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "&Username:"
		'
		'f_Username
		'
		Me.f_Username.Dock = System.Windows.Forms.DockStyle.Top
		Me.f_Username.Location = New System.Drawing.Point(78, 65)
		Me.f_Username.Name = "f_Username"
		Me.f_Username.Size = New System.Drawing.Size(144, 20)
		Me.f_Username.TabIndex = 5
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(3, 93)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(56, 13)
		Me.Label4.TabIndex = 6
		Me.Label4.Text = "&Password:"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(3, 31)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(56, 13)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "&Database:"
		'
		'f_Database
		'
		Me.f_Database.Dock = System.Windows.Forms.DockStyle.Top
		Me.f_Database.Location = New System.Drawing.Point(78, 34)
		Me.f_Database.Name = "f_Database"
		Me.f_Database.Size = New System.Drawing.Size(144, 20)
		Me.f_Database.TabIndex = 3
		'
		'tp_2
		'
		Me.tp_2.Location = New System.Drawing.Point(4, 22)
		Me.tp_2.Name = "tp_2"
		Me.tp_2.Padding = New System.Windows.Forms.Padding(6)
		Me.tp_2.Size = New System.Drawing.Size(343, 397)
		Me.tp_2.TabIndex = 1
		Me.tp_2.Text = "Other"
		Me.tp_2.UseVisualStyleBackColor = True
		'
		'frmOptions1
		'
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(359, 454)
		Me.Controls.Add(Me.TC)
		Me.Controls.Add(Me.ContainerControl1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOptions1"
		Me.Padding = New System.Windows.Forms.Padding(4)
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Options"
		Me.ContainerControl1.ResumeLayout(False)
		Me.TC.ResumeLayout(False)
		Me.tp_1.ResumeLayout(False)
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Private WithEvents ContainerControl1 As System.Windows.Forms.ContainerControl
	Private WithEvents btnOK As System.Windows.Forms.Button
	Private WithEvents btnCancel As System.Windows.Forms.Button
	Private WithEvents TC As System.Windows.Forms.TabControl
	Private WithEvents tp_1 As System.Windows.Forms.TabPage
	Private WithEvents tp_2 As System.Windows.Forms.TabPage
	Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Private WithEvents f_Password As System.Windows.Forms.TextBox
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents f_Server As System.Windows.Forms.TextBox
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents f_Username As System.Windows.Forms.TextBox
	Private WithEvents Label4 As System.Windows.Forms.Label
	Private WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents f_Database As System.Windows.Forms.TextBox

End Class
