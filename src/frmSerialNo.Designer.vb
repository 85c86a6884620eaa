<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerialNo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtT1 As System.Windows.Forms.TextBox
    Friend WithEvents txtT2 As System.Windows.Forms.TextBox
    Friend WithEvents txtT3 As System.Windows.Forms.TextBox
    Friend WithEvents txtT4 As System.Windows.Forms.TextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtT1 = New System.Windows.Forms.TextBox
        Me.txtT2 = New System.Windows.Forms.TextBox
        Me.txtT3 = New System.Windows.Forms.TextBox
        Me.txtT4 = New System.Windows.Forms.TextBox
        Me.btnRegister = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtT1
        '
        Me.txtT1.Location = New System.Drawing.Point(16, 64)
        Me.txtT1.MaxLength = 5
        Me.txtT1.Name = "txtT1"
        Me.txtT1.TabIndex = 0
        Me.txtT1.Text = ""
        '
        'txtT2
        '
        Me.txtT2.Location = New System.Drawing.Point(120, 64)
        Me.txtT2.MaxLength = 5
        Me.txtT2.Name = "txtT2"
        Me.txtT2.TabIndex = 1
        Me.txtT2.Text = ""
        '
        'txtT3
        '
        Me.txtT3.Location = New System.Drawing.Point(224, 64)
        Me.txtT3.MaxLength = 5
        Me.txtT3.Name = "txtT3"
        Me.txtT3.TabIndex = 2
        Me.txtT3.Text = ""
        '
        'txtT4
        '
        Me.txtT4.Location = New System.Drawing.Point(328, 64)
        Me.txtT4.MaxLength = 5
        Me.txtT4.Name = "txtT4"
        Me.txtT4.TabIndex = 3
        Me.txtT4.Text = ""
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(256, 104)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.TabIndex = 5
        Me.btnRegister.Text = "Register"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(344, 104)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 40)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "If you have already purchased the application, please locate your product key an" & _
            "d enter it in the space below. The product key can be found on the product CD..."
        '
        'frmSerialNo
        '
        Me.AcceptButton = Me.btnRegister
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(442, 142)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.txtT4)
        Me.Controls.Add(Me.txtT3)
        Me.Controls.Add(Me.txtT2)
        Me.Controls.Add(Me.txtT1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmSerialNo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product Key"
        Me.ResumeLayout(False)

    End Sub

End Class
