''' <summary>
''' Compares two sets of directories through a ClsWork worker and lists the differences in LVResult,
''' one row per ClsDiff showing the first and second path. The CmdWork button creates the worker or
''' asks it to stop. The TRefresh timer polls the worker: it mirrors its labels and progress values,
''' and rebuilds the list whenever the row count differs from mWork.Diff. Selecting rows fills the
''' detail panel and enables the copy, delete and open buttons according to TypeDiff. Copy and
''' delete first expand the selected paths into a flat file list, then work through it inside a
''' ClsDelegateThread with a FrmProgress window, collecting per-file errors into one message at the
''' end.
''' </summary>
Friend Class FrmPrinc
    ''' <summary>
    ''' Holds the current or last comparison and stays Nothing until CmdWork is first clicked. The
    ''' timer reads its state and results, and a finished worker stays here so its results can still
    ''' be shown.
    ''' </summary>
    Private mWork As ClsWork = Nothing

    Private Sub FrmPrinc_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Asks the threads known to DiffRep.ClsBaseThread to stop when the window closes, so
        ' comparison, copy or delete work is told to end with the form.
        DiffRep.ClsBaseThread.StopAllThreads(False, False)
    End Sub

    Private Sub FrmPrinc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The keys registered here are the strings TRefresh_Tick assigns to ImageKey, so a renamed
        ' key must be changed in both places.
        ImgLst.Images.Add("File1", My.Resources.File1)
        ImgLst.Images.Add("File12", My.Resources.File12)
        ImgLst.Images.Add("File2", My.Resources.File2)
        ImgLst.Images.Add("FileErr", My.Resources.FileErr)
        ImgLst.Images.Add("Rep1", My.Resources.Rep1)
        ImgLst.Images.Add("Rep12", My.Resources.Rep12)
        ImgLst.Images.Add("Rep2", My.Resources.Rep2)
        ImgLst.Images.Add("DirClose", My.Resources.DirClose)
        ImgLst.Images.Add("DirOpen", My.Resources.DirOpen)

        LVResult.Items.Clear()
    End Sub

    Private Sub TRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TRefresh.Tick
        ' Idle branch, taken when there is no worker yet or the last one has finished; the running
        ' branch is the Else part below.
        If mWork Is Nothing OrElse Not mWork.IsRun Then
            ' Analysis needs at least one directory on each side; with either browser empty the
            ' button stays disabled.
            If Browse1.GetDirectories.Length = 0 Or Browse2.GetDirectories.Length = 0 Then
                CmdWork.Enabled = False
            Else
                CmdWork.Enabled = True
            End If
            CmdWork.Text = "&Analyser"

            ' Rows are rebuilt only when their count differs from mWork.Diff, so the list is not
            ' redrawn on every tick; a changed entry that leaves the count the same is not picked
            ' up.
            If mWork IsNot Nothing AndAlso LVResult.Items.Count <> mWork.Diff.Count Then
                LVResult.Items.Clear()
                For Each lDiff As ClsWork.ClsDiff In mWork.Diff
                    Dim lLV As ListViewItem = LVResult.Items.Add(lDiff.Name1)
                    lLV.SubItems.Add(lDiff.Name2)
                    ' The ClsDiff is kept in Tag; the selection, copy, delete and open handlers
                    ' read it back from there.
                    lLV.Tag = lDiff
                    ' The icon depends on which side holds the entry and on whether that path is a
                    ' file, otherwise that side's folder icon is used. Example: TypeDiff Exist2
                    ' with Name2 an existing file gives File2; if Name2 is a folder or gone it
                    ' gives Rep2.
                    Select Case lDiff.TypeDiff
                        Case ClsWork.ETypeDiff.Exist1
                            If IO.File.Exists(lDiff.Name1) Then
                                lLV.ImageKey = "File1"
                            Else
                                lLV.ImageKey = "Rep1"
                            End If
                        Case ClsWork.ETypeDiff.Exist2
                            If IO.File.Exists(lDiff.Name2) Then
                                lLV.ImageKey = "File2"
                            Else
                                lLV.ImageKey = "Rep2"
                            End If
                        ' A single case value made of the three flags combined, so it matches only
                        ' entries whose TypeDiff equals exactly that combination; any other mix
                        ' falls to Case Else and gets the DirClose icon.
                        Case ClsWork.ETypeDiff.Exist1 Or ClsWork.ETypeDiff.Exist2 Or ClsWork.ETypeDiff.ExistDiff
                            If IO.File.Exists(lDiff.Name1) Then
                                lLV.ImageKey = "File12"
                            Else
                                lLV.ImageKey = "Rep12"
                            End If
                        Case Else
                            lLV.ImageKey = "DirClose"
                    End Select
                Next
                ' Refreshes the detail panel after Clear, which leaves nothing selected.
                LVResult_SelectedIndexChanged(Nothing, Nothing)
            End If

            GPProgress.Visible = False
        Else
            ' Running branch: the same button now stops the worker.
            CmdWork.Text = "&Arrêter"
            CmdWork.Enabled = True
            GPProgress.Visible = True

            LblDir.Text = mWork.Lbl2
            ' The directory label is hidden while the worker reports no directory text.
            LblDir.Visible = LblDir.Text.Length > 0
            LblProgress.Text = mWork.Lbl1
            ' Maximum is set before Value, and Value is kept within it: the worker may raise the
            ' value between the two reads, and a Value above Maximum would throw.
            PBDir.Maximum = mWork.PB1Max
            PBDir.Value = Math.Min(mWork.PB1Val, PBDir.Maximum)
            PBFiles.Maximum = mWork.PB2Max
            PBFiles.Value = Math.Min(mWork.PB2Val, PBFiles.Maximum)

            ' Reading mWork.Diff while the worker still runs can fail. Any exception is dropped,
            ' and as long as the row count then differs, the rebuild is tried again on a later
            ' tick.
            Try
                If LVResult.Items.Count <> mWork.Diff.Count Then
                    LVResult.Items.Clear()
                    For Each lDiff As ClsWork.ClsDiff In mWork.Diff
                        Dim lLV As ListViewItem = LVResult.Items.Add(lDiff.Name1)
                        lLV.SubItems.Add(lDiff.Name2)
                        lLV.Tag = lDiff
                        Select Case lDiff.TypeDiff
                            Case ClsWork.ETypeDiff.Exist1
                                If IO.File.Exists(lDiff.Name1) Then
                                    lLV.ImageKey = "File1"
                                Else
                                    lLV.ImageKey = "Rep1"
                                End If
                            Case ClsWork.ETypeDiff.Exist2
                                If IO.File.Exists(lDiff.Name2) Then
                                    lLV.ImageKey = "File2"
                                Else
                                    lLV.ImageKey = "Rep2"
                                End If
                            Case ClsWork.ETypeDiff.Exist1 Or ClsWork.ETypeDiff.Exist2 Or ClsWork.ETypeDiff.ExistDiff
                                If IO.File.Exists(lDiff.Name1) Then
                                    lLV.ImageKey = "File12"
                                Else
                                    lLV.ImageKey = "Rep12"
                                End If
                            Case Else
                                lLV.ImageKey = "DirClose"
                        End Select
                    Next
                    LVResult_SelectedIndexChanged(Nothing, Nothing)
                End If
            Catch lEx As Exception
            End Try
        End If
    End Sub

    Private Sub CmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAbout.Click
        FrmAbout.ShowDialog(Me)
    End Sub

    Private Sub CmdWork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWork.Click
        ' Starts a new comparison when idle, otherwise stops the running one. The new ClsWork
        ' takes the directory lists of both browsers and the ChkSimplCtrl option, and the previous
        ' worker is simply replaced.
        If mWork Is Nothing OrElse Not mWork.IsRun Then
            mWork = New ClsWork(Browse1.GetDirectories, Browse2.GetDirectories, ChkSimplCtrl.Checked)
            ' Old rows are cleared at once so results of the previous run are not shown beside the
            ' new ones; the timer then fills the list.
            LVResult.Items.Clear()
            LVResult_SelectedIndexChanged(Nothing, Nothing)
        Else
            ' Stopping leaves mWork in place, so its results stay listed once IsRun turns false.
            mWork.StopThread(False, False)
        End If
    End Sub

    Private Sub LVResult_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LVResult.SelectedIndexChanged
        ' Dispatches on the selection size: nothing selected resets the panel, one row shows file
        ' details, and several rows combine their flags in LV_Changed.
        If LVResult.SelectedItems.Count = 0 Then
            Txt1Attr.Text = "Fichier introuvable"
            Txt1Create.Text = "Fichier introuvable"
            Txt1MD5.Text = "Fichier introuvable"
            Txt1Modif.Text = "Fichier introuvable"
            Txt1Size.Text = "Fichier introuvable"
            Txt2Attr.Text = "Fichier introuvable"
            Txt2Create.Text = "Fichier introuvable"
            Txt2MD5.Text = "Fichier introuvable"
            Txt2Modif.Text = "Fichier introuvable"
            Txt2Size.Text = "Fichier introuvable"
            ChkDiff.Checked = False
            ChkErrFileOpen.Checked = False
            ChkRep1.Checked = False
            ChkRep2.Checked = False
            CmdCopy1.Enabled = False
            CmdCopy2.Enabled = False
            CmdDel1.Enabled = False
            CmdDel2.Enabled = False
            CmdOpen1.Enabled = False
            CmdOpen2.Enabled = False
        ElseIf LVResult.SelectedItems.Count = 1 Then
            LV_Changed1()
        Else
            LV_Changed()
        End If
    End Sub

    Private Sub LV_Changed1()
        ' Single selection. Buttons follow the exact TypeDiff: an entry on both sides with a
        ' difference can be copied either way and opened on both sides but deleted on neither. An
        ' entry only on side 1 can be copied to side 2, deleted or opened on side 1, and side 2 is
        ' the mirror case.
        Dim lDiff As ClsWork.ClsDiff = LVResult.SelectedItems(0).Tag
        Select Case lDiff.TypeDiff
            Case ClsWork.ETypeDiff.Exist1 Or ClsWork.ETypeDiff.Exist2 Or ClsWork.ETypeDiff.ExistDiff
                ChkDiff.Checked = True
                ChkErrFileOpen.Checked = False
                ChkRep1.Checked = True
                ChkRep2.Checked = True
                CmdCopy1.Enabled = True
                CmdCopy2.Enabled = True
                CmdDel1.Enabled = False
                CmdDel2.Enabled = False
                CmdOpen1.Enabled = True
                CmdOpen2.Enabled = True
            Case ClsWork.ETypeDiff.Exist1
                ChkDiff.Checked = False
                ChkErrFileOpen.Checked = False
                ChkRep1.Checked = True
                ChkRep2.Checked = False
                CmdCopy1.Enabled = False
                CmdCopy2.Enabled = True
                CmdDel1.Enabled = True
                CmdDel2.Enabled = False
                CmdOpen1.Enabled = True
                CmdOpen2.Enabled = False
                'Copy vers dir 2: lDiff.Name1 File 1
            Case ClsWork.ETypeDiff.Exist2
                ChkDiff.Checked = False
                ChkErrFileOpen.Checked = False
                ChkRep1.Checked = False
                ChkRep2.Checked = True
                CmdCopy1.Enabled = True
                CmdCopy2.Enabled = False
                CmdDel1.Enabled = False
                CmdDel2.Enabled = True
                CmdOpen1.Enabled = False
                CmdOpen2.Enabled = True
                'Copy vers dir 1: lDiff.Name2 File 2
            Case Else
                ChkDiff.Checked = False
                ChkErrFileOpen.Checked = False
                ChkRep1.Checked = False
                ChkRep2.Checked = False
                CmdCopy1.Enabled = False
                CmdCopy2.Enabled = False
                CmdDel1.Enabled = False
                CmdDel2.Enabled = False
                CmdOpen1.Enabled = False
                CmdOpen2.Enabled = False
        End Select

        ' Details come from the file system, not from ClsDiff. If either path is a file, each side
        ' is read in its own Try, so a missing side shows Fichier introuvable while the other
        ' still shows its data.
        If IO.File.Exists(lDiff.Name1) Or IO.File.Exists(lDiff.Name2) Then
            Try
                Txt1Attr.Text = IO.File.GetAttributes(lDiff.Name1).ToString
                Txt1Create.Text = IO.File.GetCreationTime(lDiff.Name1).ToString
                ' The bytes returned by GetHashMD5 are shown as Base64 text.
                Txt1MD5.Text = Convert.ToBase64String(GetHashMD5(lDiff.Name1))
                Txt1Modif.Text = IO.File.GetLastWriteTime(lDiff.Name1).ToString
                Txt1Size.Text = New IO.FileInfo(lDiff.Name1).Length.ToString
            Catch lEx As IO.FileNotFoundException
                Txt1Attr.Text = "Fichier introuvable"
                Txt1Create.Text = "Fichier introuvable"
                Txt1MD5.Text = "Fichier introuvable"
                Txt1Modif.Text = "Fichier introuvable"
                Txt1Size.Text = "Fichier introuvable"
            Catch lEx As Exception
                Txt1Attr.Text = lEx.GetType.FullName
                Txt1Create.Text = "Exception"
                Txt1MD5.Text = "Non accessible"
                Txt1Modif.Text = lDiff.Name1
                Txt1Size.Text = lEx.ToString
            End Try
            Try
                Txt2Attr.Text = IO.File.GetAttributes(lDiff.Name2).ToString
                Txt2Create.Text = IO.File.GetCreationTime(lDiff.Name2).ToString
                Txt2MD5.Text = Convert.ToBase64String(GetHashMD5(lDiff.Name2))
                Txt2Modif.Text = IO.File.GetLastWriteTime(lDiff.Name2).ToString
                Txt2Size.Text = New IO.FileInfo(lDiff.Name2).Length.ToString
            Catch lEx As IO.FileNotFoundException
                Txt2Attr.Text = "Fichier introuvable"
                Txt2Create.Text = "Fichier introuvable"
                Txt2MD5.Text = "Fichier introuvable"
                Txt2Modif.Text = "Fichier introuvable"
                Txt2Size.Text = "Fichier introuvable"
            Catch lEx As Exception
                Txt2Attr.Text = lEx.GetType.FullName
                Txt2Create.Text = "Exception"
                Txt2MD5.Text = "Non accessible"
                Txt2Modif.Text = lDiff.Name2
                Txt2Size.Text = lEx.ToString
            End Try
        ElseIf IO.Directory.Exists(lDiff.Name1) Or IO.Directory.Exists(lDiff.Name2) Then
            ' Folders have no hash or size, so those boxes show Non accessible; a missing folder
            ' on one side ends in the catch of that side only.
            Try 'Try each independantly!
                Txt1Attr.Text = New IO.DirectoryInfo(lDiff.Name1).Attributes.ToString
                Txt1Create.Text = IO.Directory.GetCreationTime(lDiff.Name1).ToString
                Txt1MD5.Text = "Non accessible"
                Txt1Modif.Text = IO.Directory.GetLastWriteTime(lDiff.Name1).ToString
                Txt1Size.Text = "Non accessible"
            Catch lEx As Exception
                Txt1Attr.Text = lEx.GetType.FullName
                Txt1Create.Text = "Exception"
                Txt1MD5.Text = "Non accessible"
                Txt1Modif.Text = lDiff.Name1
                Txt1Size.Text = lEx.ToString
            End Try
            Try
                Txt2Attr.Text = New IO.DirectoryInfo(lDiff.Name2).Attributes.ToString
                Txt2Create.Text = IO.Directory.GetCreationTime(lDiff.Name2).ToString
                Txt2MD5.Text = "Non accessible"
                Txt2Modif.Text = IO.Directory.GetLastWriteTime(lDiff.Name2).ToString
                Txt2Size.Text = "Non accessible"
            Catch lEx As Exception
                Txt2Attr.Text = lEx.GetType.FullName
                Txt2Create.Text = "Exception"
                Txt2MD5.Text = "Non accessible"
                Txt2Modif.Text = lDiff.Name2
                Txt2Size.Text = lEx.ToString
            End Try
        Else
            ' Neither path exists as a file or folder anymore, for example after a delete.
            Txt1Attr.Text = "Non accessible"
            Txt1Create.Text = "Non accessible"
            Txt1MD5.Text = "Non accessible"
            Txt1Modif.Text = "Non accessible"
            Txt1Size.Text = "Non accessible"
            Txt2Attr.Text = "Non accessible"
            Txt2Create.Text = "Non accessible"
            Txt2MD5.Text = "Non accessible"
            Txt2Modif.Text = "Non accessible"
            Txt2Size.Text = "Non accessible"
        End If
    End Sub

    Private Sub LV_Changed()
        ' Several rows are selected. The flags of all rows are combined: lDiffAnd keeps a flag
        ' only if every row has it, and lDiffOr keeps it if any row has it. Starting both from the
        ' first row is harmless, since that row is also visited in the loop.
        Dim lDiff As ClsWork.ClsDiff = LVResult.SelectedItems(0).Tag
        Dim lDiffOr As ClsWork.ETypeDiff = lDiff.TypeDiff
        Dim lDiffAnd As ClsWork.ETypeDiff = lDiff.TypeDiff
        For Each lLV As ListViewItem In LVResult.SelectedItems
            lDiffOr = lDiffOr Or CType(lLV.Tag, ClsWork.ClsDiff).TypeDiff
            lDiffAnd = lDiffAnd And CType(lLV.Tag, ClsWork.ClsDiff).TypeDiff
        Next

        ' Side 1 actions need Exist1 on every row, and delete on side 1 is offered only when no
        ' row exists on side 2. Example with rows Exist1 and Exist1 Or Exist2 Or ExistDiff, taking
        ' the values as bit flags: AND is Exist1 and OR holds all three. So ChkRep1 is set, copy
        ' to side 2 is enabled and delete on side 1 is not. Copy to side 1 and delete on side 2
        ' are disabled, and ChkDiff is cleared.
        If lDiffAnd And ClsWork.ETypeDiff.Exist1 Then
            ChkRep1.Checked = True
            CmdOpen1.Enabled = True
            If lDiffOr And ClsWork.ETypeDiff.Exist2 Then
                'Copie present dans les 2
                CmdCopy2.Enabled = True
                CmdDel1.Enabled = False
            Else
                'Suppression present dans 1
                CmdCopy2.Enabled = True
                CmdDel1.Enabled = True
            End If
        Else
            ChkRep1.Checked = False
            CmdCopy2.Enabled = False
            CmdDel1.Enabled = False
        End If


        ' Mirror of the block above for side 2: copy towards side 1 needs Exist2 on every row, and
        ' delete on side 2 also needs Exist1 on none.
        If lDiffAnd And ClsWork.ETypeDiff.Exist2 Then
            ChkRep2.Checked = True
            CmdOpen2.Enabled = True
            If lDiffOr And ClsWork.ETypeDiff.Exist1 Then
                'Copie present dans les 2
                CmdCopy1.Enabled = True
                CmdDel2.Enabled = False
            Else
                'Suppression present dans 2
                CmdCopy1.Enabled = True
                CmdDel2.Enabled = True
            End If
        Else
            ChkRep2.Checked = False
            CmdCopy1.Enabled = False
            CmdDel2.Enabled = False
        End If

        ' ChkDiff is set only if every selected row carries ExistDiff.
        If lDiffAnd And ClsWork.ETypeDiff.ExistDiff Then
            ChkDiff.Checked = True
            CmdOpen1.Enabled = True
            CmdOpen2.Enabled = True
        Else
            ChkDiff.Checked = False
        End If

        ChkErrFileOpen.Checked = False
        ' Per-file details make no sense for several rows, so every box shows Multisélection.
        Txt1Attr.Text = "Multisélection"
        Txt1Create.Text = "Multisélection"
        Txt1MD5.Text = "Multisélection"
        Txt1Modif.Text = "Multisélection"
        Txt1Size.Text = "Multisélection"

        Txt2Attr.Text = "Multisélection"
        Txt2Create.Text = "Multisélection"
        Txt2MD5.Text = "Multisélection"
        Txt2Modif.Text = "Multisélection"
        Txt2Size.Text = "Multisélection"
    End Sub

    Private Sub CmdCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCopy1.Click
        ' Copies side 2 onto side 1 for every selected row: each ClsCopyElement holds the source
        ' Name2 and the destination Name1. The work runs in a ClsDelegateThread with SubThreadCopy
        ' as body and ErrThread for exceptions.
        Dim lList As New List(Of ClsCopyElement)
        For Each lLV As ListViewItem In LVResult.SelectedItems
            Dim lDiff As ClsWork.ClsDiff = CType(lLV.Tag, ClsWork.ClsDiff)
            lList.Add(New ClsCopyElement(lDiff.Name2, lDiff.Name1))
        Next
        Dim lThread As New ClsDelegateThread(Of ClsCopyElement())("Copie 2->1", AddressOf SubThreadCopy, AddressOf ErrThread, lList.ToArray)
    End Sub

    Private Sub CmdCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCopy2.Click
        ' Same as CmdCopy1_Click in the other direction, from Name1 to Name2.
        Dim lList As New List(Of ClsCopyElement)
        For Each lLV As ListViewItem In LVResult.SelectedItems
            Dim lDiff As ClsWork.ClsDiff = CType(lLV.Tag, ClsWork.ClsDiff)
            lList.Add(New ClsCopyElement(lDiff.Name1, lDiff.Name2))
        Next
        Dim lThread As New ClsDelegateThread(Of ClsCopyElement())("Copie 1->2", AddressOf SubThreadCopy, AddressOf ErrThread, lList.ToArray)
    End Sub

    Private Sub CmdDel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDel1.Click
        ' Deletes the side 1 paths of the selected rows; File2 stays empty because SubThreadSuppr
        ' only reads File1.
        Dim lList As New List(Of ClsCopyElement)
        For Each lLV As ListViewItem In LVResult.SelectedItems
            Dim lDiff As ClsWork.ClsDiff = CType(lLV.Tag, ClsWork.ClsDiff)
            lList.Add(New ClsCopyElement(lDiff.Name1, ""))
        Next
        Dim lThread As New ClsDelegateThread(Of ClsCopyElement())("Copie 2->1", AddressOf SubThreadSuppr, AddressOf ErrThread, lList.ToArray)
    End Sub

    Private Sub CmdDel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDel2.Click
        ' Side 2 counterpart of CmdDel1_Click, deleting Name2 of each selected row.
        Dim lList As New List(Of ClsCopyElement)
        For Each lLV As ListViewItem In LVResult.SelectedItems
            Dim lDiff As ClsWork.ClsDiff = CType(lLV.Tag, ClsWork.ClsDiff)
            lList.Add(New ClsCopyElement(lDiff.Name2, ""))
        Next
        Dim lThread As New ClsDelegateThread(Of ClsCopyElement())("Copie 2->1", AddressOf SubThreadSuppr, AddressOf ErrThread, lList.ToArray)
    End Sub

    Private Sub CmdOpen1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOpen1.Click
        ' Open acts on one row only; with several rows selected the click does nothing.
        If LVResult.SelectedItems.Count <> 1 Then Return
        Dim lDiff As ClsWork.ClsDiff = CType(LVResult.SelectedItems(0).Tag, ClsWork.ClsDiff)
        Try
            ' Process.Start opens the path with the program the shell associates with it, and a
            ' failure is shown to the user rather than raised.
            System.Diagnostics.Process.Start(lDiff.Name1)
        Catch lEx As Exception
            MessageBox.Show("Erreur lors du lancement du fichier """ & lDiff.Name1 & """ Détail : " & ControlChars.NewLine & lEx.ToString, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub CmdOpen2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOpen2.Click
        ' Side 2 version of CmdOpen1_Click, with the same one-row rule.
        If LVResult.SelectedItems.Count <> 1 Then Return
        Dim lDiff As ClsWork.ClsDiff = CType(LVResult.SelectedItems(0).Tag, ClsWork.ClsDiff)
        Try
            System.Diagnostics.Process.Start(lDiff.Name2)
        Catch lEx As Exception
            MessageBox.Show("Erreur lors du lancement du fichier """ & lDiff.Name2 & """ Détail : " & ControlChars.NewLine & lEx.ToString, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub SubThreadCopy(ByVal pThread As ClsDelegateThread(Of ClsCopyElement()), ByVal pParams As ClsCopyElement())
        ' Copy body: it first expands the parameters into a flat list of file pairs, then copies
        ' them one by one under a progress window.
        Dim lLstMatch As New List(Of ClsCopyElement)
        Dim lErr As String = ""
        ' Folders are walked with an explicit stack instead of recursion; each element carries a
        ' source path and its matching destination path.
        Dim lStackDir As New Stack(Of ClsCopyElement)
        For Each lParam As ClsCopyElement In pParams
            lStackDir.Push(lParam)
        Next

        While lStackDir.Count > 0
            Dim lDir As ClsCopyElement = lStackDir.Pop
            ' A file is copied as given. A folder adds its files, with destination names built
            ' from the folder's destination plus the file name, and pushes its subfolders the same
            ' way. Example: the pair (C:\A\x, D:\B\x), with x holding f.txt and folder s, yields
            ' (C:\A\x\f.txt, D:\B\x\f.txt) and pushes (C:\A\x\s, D:\B\x\s). Paths that no longer
            ' exist are dropped, and empty folders produce no copy.
            If IO.File.Exists(lDir.File1) Then
                lLstMatch.Add(lDir)
            ElseIf IO.Directory.Exists(lDir.File1) Then
                Dim lDirs As String() = IO.Directory.GetDirectories(lDir.File1)
                Dim lFiles As String() = IO.Directory.GetFiles(lDir.File1)
                For Each lFile As String In lFiles
                    lLstMatch.Add(New ClsCopyElement(lFile, IO.Path.Combine(lDir.File2, IO.Path.GetFileName(lFile))))
                Next
                For Each lAdir As String In lDirs
                    lStackDir.Push(New ClsCopyElement(lAdir, IO.Path.Combine(lDir.File2, IO.Path.GetFileName(lAdir))))
                Next
            End If
        End While

        Dim lFrm As New FrmProgress
        lFrm.Show()
        ' The total is set after the walk so the progress window knows how many files will follow.
        lFrm.mNbFile = lLstMatch.Count
        For Each lParam As ClsCopyElement In lLstMatch
            ' Checked before each file: a stop request on the thread or Cancel in the progress
            ' window ends the loop, and files already copied stay in place.
            If Not pThread.CanRun Or lFrm.mCancel Then Exit For
            lFrm.mNumFile += 1
            lFrm.mFile = lParam.File1
            ' Lets pending window messages run, so the progress window can repaint and register a
            ' cancel.
            Application.DoEvents()
            Try 'Copy
                ' Missing destination folders, including nested ones, are created before the copy.
                If Not IO.Directory.Exists(IO.Path.GetDirectoryName(lParam.File2)) Then
                    IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(lParam.File2))
                End If
                ' An existing destination is overwritten. A failure on one file is reported at the
                ' end and the loop goes on with the next.
                IO.File.Copy(lParam.File1, lParam.File2, True)
            Catch lEx As Exception
                lErr &= ControlChars.NewLine & lEx.Message
            End Try
        Next
        lFrm.Close()
        ' All collected error messages are shown together once the loop ends or is cancelled.
        If lErr <> "" Then MessageBox.Show("Erreur lors de la copie : " & lErr, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Private Sub SubThreadSuppr(ByVal pThread As ClsDelegateThread(Of ClsCopyElement()), ByVal pParams As ClsCopyElement())
        ' Delete body, built like SubThreadCopy: selected folders are expanded into the files they
        ' hold, and only those files are deleted. The folders themselves, and any subfolders, are
        ' left on disk.
        Dim lLstMatch As New List(Of String)
        Dim lErr As String = ""
        Dim lStackDir As New Stack(Of String)
        For Each lParam As ClsCopyElement In pParams
            lStackDir.Push(lParam.File1)
        Next

        While lStackDir.Count > 0
            Dim lDir As String = lStackDir.Pop
            If IO.File.Exists(lDir) Then
                lLstMatch.Add(lDir)
            ElseIf IO.Directory.Exists(lDir) Then
                Dim lDirs As String() = IO.Directory.GetDirectories(lDir)
                Dim lFiles As String() = IO.Directory.GetFiles(lDir)
                For Each lFile As String In lFiles
                    lLstMatch.Add(lFile)
                Next
                For Each lAdir As String In lDirs
                    lStackDir.Push(lAdir)
                Next
            End If
        End While

        Dim lFrm As New FrmProgress
        lFrm.Show()
        lFrm.mNbFile = lLstMatch.Count
        For Each lParam As String In lLstMatch
            If Not pThread.CanRun Or lFrm.mCancel Then Exit For
            lFrm.mNumFile += 1
            lFrm.mFile = lParam
            Application.DoEvents()
            Try 'Delete
                ' The file may have vanished since it was listed, so it is checked again before
                ' deletion. Errors on a single file are reported at the end.
                If IO.File.Exists(lParam) Then
                    IO.File.Delete(lParam)
                End If
            Catch lEx As Exception
                lErr &= ControlChars.NewLine & lEx.Message
            End Try
        Next
        lFrm.Close()
        ' Errors from individual files are shown together after the progress window closes.
        If lErr <> "" Then MessageBox.Show("Erreur lors de la suppression : " & lErr, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
    ''' <summary>
    ''' Called with the exception raised by the work; it shows the full exception text and returns
    ''' False to ClsDelegateThread.
    ''' </summary>
    Private Function ErrThread(ByVal pThread As ClsDelegateThread(Of ClsCopyElement()), ByVal pParams As ClsCopyElement(), ByVal pEx As Exception) As Boolean
        MessageBox.Show("Exception lors de la copie/suppression : " & ControlChars.NewLine & pEx.ToString, "Erreur")
        Return False
    End Function

    ''' <summary>
    ''' Immutable pair of paths: File1 is the source or the path to delete, and File2 is the
    ''' destination, left empty for deletions.
    ''' </summary>
    Private Class ClsCopyElement
        Private mFile1 As String
        Private mFile2 As String
        Public Sub New(ByVal pFile1 As String, ByVal pFile2 As String)
            mFile1 = pFile1
            mFile2 = pFile2
        End Sub
        Public ReadOnly Property File1() As String
            Get
                Return mFile1
            End Get
        End Property
        Public ReadOnly Property File2() As String
            Get
                Return mFile2
            End Get
        End Property
    End Class
End Class
