''' <summary>
''' Collects a four-part ID. Cancel closes the dialog with a Cancel result, while Register checks
''' the four text boxes in order and stops at the first empty one, showing an error and moving focus
''' to that box.
''' </summary>
Public Class frmSerialNo
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.DialogResult = CType(DialogResult.Cancel, Windows.Forms.DialogResult)
    End Sub
    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' Only a box with no text at all fails this check; a box holding spaces passes.
        If txtT1.Text = "" Then
            MessageBox.Show("1st ID value invalid", "Error ID", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtT1.Focus()
            ' Leaving here makes the checks stop at the first gap, so if boxes 2 and 4 are both
            ' empty, only the 2nd-ID error is shown.
            Exit Sub
        End If
        If txtT2.Text = "" Then
            MessageBox.Show("2nd ID value invalid", "Error ID", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtT2.Focus()
            Exit Sub
        End If
        If txtT3.Text = "" Then
            MessageBox.Show("3rd ID value invalid", "Error ID", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtT3.Focus()
            Exit Sub
        End If
        If txtT4.Text = "" Then
            MessageBox.Show("4th ID value invalid", "Error ID", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            txtT4.Focus()
            Exit Sub
        End If
    End Sub
End Class
