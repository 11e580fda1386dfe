Partial Class Test
    Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    Friend WithEvents chkReadOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnStartTest As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        btnStartTest = New System.Windows.Forms.Button
        chkReadOnly = New System.Windows.Forms.CheckBox
        SuspendLayout()
        '
        'btnStartTest
        '
        btnStartTest.Location = New System.Drawing.Point(8, 8)
        btnStartTest.Name = "btnStartTest"
        btnStartTest.Size = New System.Drawing.Size(88, 32)
        btnStartTest.TabIndex = 0
        btnStartTest.Text = "Start Test !"
        '
        'chkReadOnly
        '
        chkReadOnly.AutoSize = True
        chkReadOnly.Location = New System.Drawing.Point(20, 63)
        chkReadOnly.Name = "chkReadOnly"
        chkReadOnly.Size = New System.Drawing.Size(73, 17)
        chkReadOnly.TabIndex = 1
        chkReadOnly.Text = "ReadOnly"
        chkReadOnly.UseVisualStyleBackColor = True
        '
        'Test
        '
        AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ClientSize = New System.Drawing.Size(115, 90)
        Controls.Add(chkReadOnly)
        Controls.Add(btnStartTest)
        Name = "Test"
        Text = "frmTest"
        ResumeLayout(False)
        PerformLayout()

	End Sub

End Class
