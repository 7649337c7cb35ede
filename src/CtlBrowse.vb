' Lets the user build a list of existing folders, either by typing a path or picking one in a
' folder dialog. GetDirectories returns the list as an array.
Imports System.IO

Friend Class CtlBrowse

    Private Sub CmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdBrowse.Click
        With Me.DiagDir
            .Description = "sélectionnez le dossier à ajouter"
            .SelectedPath = Me.TxtPath.Text
            .ShowNewFolderButton = False
            ' Cancel leaves the typed path unchanged.
            If .ShowDialog(Me) = DialogResult.Cancel Then Exit Sub
            Me.TxtPath.Text = .SelectedPath
        End With
    End Sub

    Private Sub Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lst.SelectedIndexChanged, TxtPath.TextChanged, Me.Load
        Me.Control()
    End Sub

    Private Sub Control()
        Me.CmdDelDir.Enabled = (Me.Lst.SelectedIndex > -1)
        Me.CmdRmvDir.Enabled = Me.CmdDelDir.Enabled
        ' Adding is allowed only for an existing folder that is not already listed, using an exact
        ' string match.
        If Me.Lst.Items.Contains(Me.TxtPath.Text) OrElse Not IO.Directory.Exists(Me.TxtPath.Text) Then
            Me.CmdAdd.Enabled = False
        Else
            Me.CmdAdd.Enabled = True
        End If

    End Sub

    Private Sub CmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAdd.Click
        Me.Lst.Items.Add(Me.TxtPath.Text)
        Me.Control()
    End Sub

    Private Sub CmdRmvDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRmvDir.Click
        ' Unlike CmdDelDir, this puts the removed path back in the text box for editing. The text
        ' is copied before Remove, which clears the selection.
        Me.TxtPath.Text = Me.Lst.SelectedItem
        Me.Lst.Items.Remove(Me.Lst.SelectedItem)
        Me.Control()
    End Sub

    Private Sub CmdDelDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDelDir.Click
        Me.Lst.Items.Remove(Me.Lst.SelectedItem)
        Me.Control()
    End Sub

    Public ReadOnly Property GetDirectories() As String()
        Get
            Dim LstDir As New List(Of String)
            For Each Rec As String In Me.Lst.Items
                LstDir.Add(Rec)
            Next
            Return LstDir.ToArray
        End Get
    End Property

End Class
