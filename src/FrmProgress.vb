''' <summary>
''' Shows progress that other code reports through the public fields, which a timer copies into the
''' bar and label on each tick. Cancel only sets mCancel after the user confirms.
''' </summary>
Friend Class FrmProgress
    Public mNbFile As Int32 = 1
    Public mNumFile As Int32 = 0
    Public mFile As String = ""
    Public mCancel As Boolean = False

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        PB.Maximum = mNbFile
        ' Assigning a Value outside 0..Maximum throws, so writers must keep mNumFile between 0 and
        ' mNbFile.
        PB.Value = mNumFile
        Lbl.Text = mFile
    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        ' Once cancelled, further clicks ask nothing.
        If mCancel = False Then
            If Windows.Forms.MessageBox.Show("Voulez-vous annuler l'opération ?", "Annulation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                mCancel = True
            End If
        End If
    End Sub
End Class
