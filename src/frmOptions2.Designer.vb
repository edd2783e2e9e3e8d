<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions2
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
    Private Sub InitializeComponent()
        Me.ContainerControl1 = New System.Windows.Forms.ContainerControl
        Me.tp_1 = New System.Windows.Forms.TabPage
        Me.SCS = New GHDiamond.Windows.Forms.SqlServerConnectionStringEditor
        Me.tp_2 = New System.Windows.Forms.TabPage
        Dim btnCancel As System.Windows.Forms.Button
        Dim btnOK As System.Windows.Forms.Button
        btnOK = New System.Windows.Forms.Button
        btnCancel = New System.Windows.Forms.Button
        Dim TC As System.Windows.Forms.TabControl
        TC = New System.Windows.Forms.TabControl
        Me.ContainerControl1.SuspendLayout()
        TC.SuspendLayout()
        Me.tp_1.SuspendLayout()
        CType(Me.SCS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContainerControl1
        '
        Me.ContainerControl1.Controls.Add(btnOK)
        Me.ContainerControl1.Controls.Add(btnCancel)
        Me.ContainerControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ContainerControl1.Location = New System.Drawing.Point(5, 395)
        Me.ContainerControl1.Name = "ContainerControl1"
        Me.ContainerControl1.Size = New System.Drawing.Size(364, 25)
        Me.ContainerControl1.TabIndex = 1
        '
        'btnOK
        '
        btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        btnOK.Dock = System.Windows.Forms.DockStyle.Right
        btnOK.Location = New System.Drawing.Point(130, 0)
        btnOK.Name = "btnOK"
        btnOK.Size = New System.Drawing.Size(117, 25)
        btnOK.TabIndex = 1
        btnOK.Text = "&OK"
        btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        btnCancel.Location = New System.Drawing.Point(247, 0)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New System.Drawing.Size(117, 25)
        btnCancel.TabIndex = 0
        btnCancel.Text = "&Cancel"
        btnCancel.UseVisualStyleBackColor = True
        '
        'TC
        '
        TC.Controls.Add(Me.tp_1)
        TC.Controls.Add(Me.tp_2)
        TC.Dock = System.Windows.Forms.DockStyle.Fill
        TC.Location = New System.Drawing.Point(5, 4)
        TC.Name = "TC"
        TC.SelectedIndex = 0
        TC.Size = New System.Drawing.Size(364, 391)
        TC.TabIndex = 0
        '
        'tp_1
        '
        Me.tp_1.Controls.Add(Me.SCS)
        Me.tp_1.Location = New System.Drawing.Point(4, 23)
        Me.tp_1.Name = "tp_1"
        Me.tp_1.Padding = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.tp_1.Size = New System.Drawing.Size(356, 364)
        Me.tp_1.TabIndex = 1
        Me.tp_1.Text = "Connection"
        Me.tp_1.UseVisualStyleBackColor = True
        '
        'SCS
        '
        Me.SCS.AutoSize = True
        Me.SCS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SCS.Location = New System.Drawing.Point(7, 6)
        Me.SCS.Name = "SCS"
        Me.SCS.ShowAttachDatabase = False
        Me.SCS.Size = New System.Drawing.Size(342, 352)
        Me.SCS.TabIndex = 0
        '
        'tp_2
        '
        Me.tp_2.Location = New System.Drawing.Point(4, 22)
        Me.tp_2.Name = "tp_2"
        Me.tp_2.Padding = New System.Windows.Forms.Padding(3)
        Me.tp_2.Size = New System.Drawing.Size(390, 419)
        Me.tp_2.TabIndex = 2
        Me.tp_2.Text = "Other"
        Me.tp_2.UseVisualStyleBackColor = True
        '
        'frmOptions2
        '
        Me.AcceptButton = btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = btnCancel
        Me.ClientSize = New System.Drawing.Size(374, 424)
        Me.Controls.Add(TC)
        Me.Controls.Add(Me.ContainerControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions2"
        Me.Padding = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.ContainerControl1.ResumeLayout(False)
        TC.ResumeLayout(False)
        Me.tp_1.ResumeLayout(False)
        Me.tp_1.PerformLayout()
        CType(Me.SCS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ContainerControl1 As System.Windows.Forms.ContainerControl
    Private WithEvents tp_1 As System.Windows.Forms.TabPage
    Private WithEvents SCS As GHDiamond.Windows.Forms.SqlServerConnectionStringEditor
    Private WithEvents tp_2 As System.Windows.Forms.TabPage
End Class
