Imports System.Security.Cryptography

''' <summary>
''' One test a job, each driving the real main window as a user does.
''' </summary>
Public Class FrmPrincTests

    ''' <summary>
    ''' Checks only the startup state: the window title, that every listed image key is loaded in
    ''' the image list, and that both folder pickers have an image on each of their three buttons.
    ''' </summary>
    <Fact>
    Public Sub Start_ShowsWindowWithImagesAndBrowseIcons()
        Dim lFrm As New FrmPrinc
        lFrm.Show()
        Try
            Assert.Equal("Différences entre dossiers", lFrm.Text)
            ' Each key is also passed as the assertion message, so a failure names the image that
            ' is missing.
            For Each lKey As String In {"File1", "File12", "File2", "FileErr", "Rep1", "Rep12", "Rep2", "DirClose", "DirOpen"}
                Assert.True(lFrm.ImgLst.Images.ContainsKey(lKey), lKey)
            Next
            For Each lBrowse As CtlBrowse In {lFrm.Browse1, lFrm.Browse2}
                Assert.NotNull(lBrowse.CmdAdd.Image)
                Assert.NotNull(lBrowse.CmdRmvDir.Image)
                Assert.NotNull(lBrowse.CmdDelDir.Image)
            Next
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the window open for the
            ' next test; the helper module turns off parallel runs, so tests share one message
            ' loop.
            lFrm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub About_ShowsNameAndVersionAndOkCloses()
        Dim lFrm As New FrmPrinc
        lFrm.Show()
        Dim lSeen As String = Nothing
        Dim lStuck As Boolean = False
        ' The test expects the About click not to return until the box is closed, so it inspects
        ' the box from a Windows Forms timer, whose ticks run on this same thread while the box is
        ' open.
        Dim lTimer As New Timer With {.Interval = 200}
        AddHandler lTimer.Tick, Sub()
                                    ' The test holds no reference to the box, so it finds it
                                    ' through the list of open forms.
                                    Dim lAbout As FrmAbout = Application.OpenForms.OfType(Of FrmAbout).FirstOrDefault
                                    ' Ticks that come before the box is shown do nothing.
                                    If lAbout Is Nothing OrElse Not lAbout.Visible Then Return
                                    If lSeen IsNot Nothing Then
                                        ' OK was clicked on an earlier tick and did not close the box.
                                        lStuck = True
                                        lAbout.Close()
                                        Return
                                    End If
                                    ' Caption, name and version are joined with "|" so one
                                    ' assertion after the click checks all three.
                                    lSeen = lAbout.Text & "|" & lAbout.LblName.Text & "|" & lAbout.LblVersion.Text
                                    ' If the box is still visible on the next tick, that tick sets
                                    ' lStuck and closes the box itself, so the blocked click can
                                    ' still return.
                                    lAbout.CmdOk.PerformClick()
                                End Sub
        lTimer.Start()
        Try
            lFrm.CmdAbout.PerformClick()
        Finally
            ' The timer is disposed before the main window closes, so no tick can look for the box
            ' afterwards.
            lTimer.Dispose()
            lFrm.Close()
        End Try
        ' The expected version is read from the assembly, as FrmAbout does, so the check follows
        ' the build rather than a fixed number.
        Assert.Equal("A propos|DiffRep|Version " & GetType(FrmPrinc).Assembly.GetName.Version.ToString, lSeen)
        Assert.False(lStuck)
    End Sub

    ''' <summary>
    ''' Drives one folder picker through add, take back and remove, and checks that the Analyse
    ''' button follows whether both pickers hold a folder.
    ''' </summary>
    <Fact>
    Public Sub FolderGroups_AddTakeBackRemoveAndAnalyseButton()
        Using lTree As New ClsTree
            Dim lFrm As New FrmPrinc
            lFrm.Show()
            Try
                Dim lB As CtlBrowse = lFrm.Browse1
                ' A path that does not exist leaves Add disabled; an existing folder enables it.
                lB.TxtPath.Text = lTree.P("absent")
                Assert.False(lB.CmdAdd.Enabled)
                lB.TxtPath.Text = lTree.P("1")
                Assert.True(lB.CmdAdd.Enabled)
                lB.CmdAdd.PerformClick()
                Assert.Equal({lTree.P("1")}, lB.GetDirectories)
                Assert.False(lB.CmdAdd.Enabled)
                Assert.False(lB.CmdRmvDir.Enabled)

                lFrm.Browse2.TxtPath.Text = lTree.P("2")
                lFrm.Browse2.CmdAdd.PerformClick()
                ' Once both pickers hold a folder the Analyse button must turn on; PumpUntil lets
                ' pending messages run first and fails after 60 seconds.
                PumpUntil(Function() lFrm.CmdWork.Enabled)

                ' Take back: the folder returns to the path box.
                lB.TxtPath.Text = ""
                ' Take back and remove act on the selected list entry, so entry 0 is selected
                ' first.
                lB.Lst.SelectedIndex = 0
                lB.CmdRmvDir.PerformClick()
                Assert.Empty(lB.GetDirectories)
                Assert.Equal(lTree.P("1"), lB.TxtPath.Text)
                ' With picker 1 empty again, Analyse must turn off.
                PumpUntil(Function() Not lFrm.CmdWork.Enabled)

                ' Remove: the folder is dropped and the path box keeps what it had.
                lB.CmdAdd.PerformClick()
                ' The folder that take back put in the box has just been re-added; the box is then
                ' set to folder 2 so the check below can show that remove leaves the box as it is.
                lB.TxtPath.Text = lTree.P("2")
                lB.Lst.SelectedIndex = 0
                lB.CmdDelDir.PerformClick()
                Assert.Empty(lB.GetDirectories)
                Assert.Equal(lTree.P("2"), lB.TxtPath.Text)
            Finally
                lFrm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Builds one case for each kind of result: a file only in 1, a file only in 2, a file with
    ''' other content, a folder only on each side, and a differing file inside a folder common to
    ''' both; equal.txt must give no row.
    ''' </summary>
    <Fact>
    Public Sub Analyse_ListsEachDifferenceWithItsIcon()
        Using lTree As New ClsTree
            lTree.Put("1/only1.txt", "x")
            lTree.Put("2/only2.txt", "y")
            lTree.Put("1/equal.txt", "same")
            lTree.Put("2/equal.txt", "same")
            lTree.Put("1/diff.txt", "aaaa")
            lTree.Put("2/diff.txt", "bbbb")
            lTree.Put("1/dir1")
            lTree.Put("2/dir2")
            lTree.Put("1/common/c.txt", "aaaa")
            lTree.Put("2/common/c.txt", "bbbb")
            ' OpenForm waits for earlier threads to end, puts folders 1 and 2 in the pickers and
            ' waits until Analyse is enabled.
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            Try
                Analyse(lFrm)
                ' Each row pairs the side 1 path with its counterpart on side 2 even when that
                ' side lacks it, e.g. only2.txt gives "1/only2.txt|2/only2.txt|File2".
                Dim lExpected As String() = {
                    lTree.P("1/only1.txt") & "|" & lTree.P("2/only1.txt") & "|File1",
                    lTree.P("1/only2.txt") & "|" & lTree.P("2/only2.txt") & "|File2",
                    lTree.P("1/diff.txt") & "|" & lTree.P("2/diff.txt") & "|File12",
                    lTree.P("1/dir1") & "|" & lTree.P("2/dir1") & "|Rep1",
                    lTree.P("1/dir2") & "|" & lTree.P("2/dir2") & "|Rep2",
                    lTree.P("1/common/c.txt") & "|" & lTree.P("2/common/c.txt") & "|File12"}
                ' Rows returns its lines sorted, so the expected lines are sorted the same way and
                ' the order of the result list does not matter.
                Assert.Equal(lExpected.OrderBy(Function(s) s).ToArray, Rows(lFrm))
            Finally
                lFrm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Both same.txt files are 4 bytes long and get the same write time but hold different bytes,
    ''' so only a content comparison can tell them apart.
    ''' </summary>
    <Fact>
    Public Sub SimpleControl_SameSizeAndDateCountAsEqual()
        Using lTree As New ClsTree
            lTree.Put("1/only1.txt", "x")
            Dim lDate As New Date(2020, 1, 2, 3, 4, 5)
            ' Put returns the full path, so its result goes straight to SetLastWriteTime.
            File.SetLastWriteTime(lTree.Put("1/same.txt", "aaaa"), lDate)
            File.SetLastWriteTime(lTree.Put("2/same.txt", "bbbb"), lDate)
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            Try
                lFrm.ChkSimplCtrl.Checked = True
                Analyse(lFrm)
                ' With the simple control checked, same.txt counts as equal and only only1.txt is
                ' listed.
                Assert.Equal({lTree.P("1/only1.txt") & "|" & lTree.P("2/only1.txt") & "|File1"}, Rows(lFrm))

                lFrm.ChkSimplCtrl.Checked = False
                Analyse(lFrm)
                ' Unchecked, the content is compared and same.txt becomes a File12 row; a count of
                ' 2 (only1 plus same) shows that no other row appears.
                Assert.Contains(lTree.P("1/same.txt") & "|" & lTree.P("2/same.txt") & "|File12", Rows(lFrm))
                Assert.Equal(2, lFrm.LVResult.Items.Count)
            Finally
                lFrm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Stop_SecondClickEndsTheAnalysis()
        Using lTree As New ClsTree
            ' 500 differing files keep the analysis running long enough for the second click to
            ' land, and give a full run 500 differences to compare against.
            For i As Integer = 1 To 500
                lTree.Put("1/d" & i & "/f.txt", "aaaa")
                lTree.Put("2/d" & i & "/f.txt", "bbbb")
            Next
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            Try
                lFrm.CmdWork.PerformClick()
                ' The button caption becomes "&Arrêter" while the analysis runs; waiting for it
                ' makes sure the second click acts as a stop.
                PumpUntil(Function() lFrm.CmdWork.Text = "&Arrêter")
                ' OpenForm waited until no thread was left, so the only ClsWork listed is the one
                ' this click started.
                Dim lWork As ClsWork = ClsBaseThread.GetObjects(GetType(ClsWork))(0)
                lFrm.CmdWork.PerformClick()
                PumpUntil(Function() Not lWork.IsRun AndAlso lFrm.CmdWork.Text = "&Analyser")
                ' Fewer than 500 differences shows the walk ended early; the message gives the
                ' count that was found.
                Assert.True(lWork.Diff.Count < 500, lWork.Diff.Count & " différences : l'analyse ne s'est pas arrêtée")
            Finally
                lFrm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Inspect_OneEntryShowsEachSide()
        Using lTree As New ClsTree
            Dim lFile1 As String = lTree.Put("1/diff.txt", "aaaa")
            Dim lFile2 As String = lTree.Put("2/diff.txt", "bbbbbb")
            lTree.Put("1/only1.txt", "x")
            lTree.Put("1/dir1")
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            Try
                Analyse(lFrm)
                SelectRows(lFrm, lFile1)
                ' ChkDiff is checked for a pair whose files differ.
                Assert.True(lFrm.ChkDiff.Checked)
                ' 4 and 6 are the byte lengths of "aaaa" and "bbbbbb".
                Assert.Equal("4", lFrm.Txt1Size.Text)
                Assert.Equal("6", lFrm.Txt2Size.Text)
                ' Dates and attributes are expected in their default ToString form.
                Assert.Equal(File.GetLastWriteTime(lFile1).ToString, lFrm.Txt1Modif.Text)
                Assert.Equal(File.GetCreationTime(lFile2).ToString, lFrm.Txt2Create.Text)
                Assert.Equal(File.GetAttributes(lFile1).ToString, lFrm.Txt1Attr.Text)
                ' Each MD5 field is expected to hold the Base64 text of the hash of that side's
                ' bytes.
                Using lMd5 As MD5 = MD5.Create
                    Assert.Equal(Convert.ToBase64String(lMd5.ComputeHash(File.ReadAllBytes(lFile1))), lFrm.Txt1MD5.Text)
                    Assert.Equal(Convert.ToBase64String(lMd5.ComputeHash(File.ReadAllBytes(lFile2))), lFrm.Txt2MD5.Text)
                End Using

                SelectRows(lFrm, lTree.P("1/only1.txt"))
                ' only1.txt has no file on side 2: ChkDiff is clear, side 1 shows a size of "1"
                ' and every side 2 field shows "Fichier introuvable".
                Assert.False(lFrm.ChkDiff.Checked)
                Assert.Equal("1", lFrm.Txt1Size.Text)
                Assert.Equal("Fichier introuvable", lFrm.Txt2Size.Text)
                Assert.Equal("Fichier introuvable", lFrm.Txt2MD5.Text)

                SelectRows(lFrm, lTree.P("1/dir1"))
                ' A folder row has neither size nor hash; both fields show "Non accessible".
                Assert.Equal("Non accessible", lFrm.Txt1Size.Text)
                Assert.Equal("Non accessible", lFrm.Txt1MD5.Text)
            Finally
                lFrm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Inspect_MultiSelectionFollowsTheAndOrRule()
        Using lTree As New ClsTree
            Dim lDiff As String = lTree.Put("1/diff.txt", "aaaa")
            lTree.Put("2/diff.txt", "bbbb")
            Dim lOnly1 As String = lTree.Put("1/only1.txt", "x")
            Dim lDir1 As String = lTree.Put("1/dir1")
            lTree.Put("2/only2.txt", "y")
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            Try
                Analyse(lFrm)
                ' The flags are joined in the order copy to 1, copy to 2, delete in 1, delete in
                ' 2.
                Dim lButtons As Func(Of String) = Function() String.Join(",", lFrm.CmdCopy1.Enabled, lFrm.CmdCopy2.Enabled, lFrm.CmdDel1.Enabled, lFrm.CmdDel2.Enabled)

                ' In 1 only: copy to 2 and delete in 1.
                SelectRows(lFrm, lOnly1, lDir1)
                Assert.Equal("Multisélection", lFrm.Txt1Size.Text)
                Assert.Equal("Multisélection", lFrm.Txt2MD5.Text)
                ' With several rows selected the detail fields show "Multisélection"; both rows
                ' exist only on side 1, so copy to 2 and delete in 1 are on.
                Assert.Equal("False,True,True,False", lButtons())

                ' In 1 for all, in 2 for one: copy to 2 only.
                SelectRows(lFrm, lOnly1, lDiff)
                ' Adding diff.txt, which exists on both sides, leaves copy to 2 as the only
                ' action, and ChkDiff stays clear.
                Assert.Equal("False,True,False,False", lButtons())
                Assert.False(lFrm.ChkDiff.Checked)

                ' Nothing common to all: no copy, no delete.
                SelectRows(lFrm, lOnly1, lTree.P("1/only2.txt"))
                ' The only2 row is selected by its side 1 path, which does not exist, so the two
                ' rows have no side in common and every button is off.
                Assert.Equal("False,False,False,False", lButtons())
            Finally
                lFrm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Copying rows from side 1 creates missing files, copies a whole folder tree and overwrites a
    ''' differing file; copying back fetches a side 2 file.
    ''' </summary>
    <Fact>
    Public Sub Copy_FilesAndTreesBothWays()
        Using lTree As New ClsTree
            lTree.Put("1/only1.txt", "one")
            lTree.Put("1/tree/sub/deep.txt", "deep")
            lTree.Put("1/diff.txt", "new")
            lTree.Put("2/diff.txt", "old!")
            lTree.Put("2/only2.txt", "two")
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            Try
                Analyse(lFrm)
                SelectRows(lFrm, lTree.P("1/only1.txt"), lTree.P("1/tree"), lTree.P("1/diff.txt"))
                ' RunThread waits for the copy thread to end before the files are read.
                RunThread(lFrm.CmdCopy2)
                Assert.Equal("one", File.ReadAllText(lTree.P("2/only1.txt")))
                Assert.Equal("deep", File.ReadAllText(lTree.P("2/tree/sub/deep.txt")))
                ' diff.txt on side 2 held "old!" and must now hold side 1's "new".
                Assert.Equal("new", File.ReadAllText(lTree.P("2/diff.txt")))

                ' The only2 row is still found by its side 1 path, which does not exist yet;
                ' CmdCopy1 must create it from side 2.
                SelectRows(lFrm, lTree.P("1/only2.txt"))
                RunThread(lFrm.CmdCopy1)
                Assert.Equal("two", File.ReadAllText(lTree.P("1/only2.txt")))
            Finally
                lFrm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Deleting a folder row removes the files in its tree but leaves the folders, down to the
    ''' deepest one.
    ''' </summary>
    <Fact>
    Public Sub Delete_FilesGoFoldersStay()
        Using lTree As New ClsTree
            lTree.Put("1/only1.txt", "one")
            lTree.Put("1/tree/sub/deep.txt", "deep")
            lTree.Put("2/only2.txt", "two")
            lTree.Put("2/tree2/x.txt", "x")
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            Try
                Analyse(lFrm)
                SelectRows(lFrm, lTree.P("1/only1.txt"), lTree.P("1/tree"))
                RunThread(lFrm.CmdDel1)
                Assert.False(File.Exists(lTree.P("1/only1.txt")))
                Assert.False(File.Exists(lTree.P("1/tree/sub/deep.txt")))
                ' 1/tree/sub remains even though its only file is gone.
                Assert.True(Directory.Exists(lTree.P("1/tree/sub")))

                ' Rows that exist only on side 2 are still selected by their side 1 paths.
                SelectRows(lFrm, lTree.P("1/only2.txt"), lTree.P("1/tree2"))
                RunThread(lFrm.CmdDel2)
                Assert.False(File.Exists(lTree.P("2/only2.txt")))
                Assert.False(File.Exists(lTree.P("2/tree2/x.txt")))
                Assert.True(Directory.Exists(lTree.P("2/tree2")))
            Finally
                lFrm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Open_StartsTheSelectedSidesFile()
        Using lTree As New ClsTree
            For Each lSide As String In {"1", "2"}
                ' Each script creates a marker file in the temporary root, outside both compared
                ' folders, so the test can see which side's file was started.
                Dim lScript As String = lTree.Put(lSide & "/run" & lSide & ".sh", "#!/bin/sh" & vbLf & "touch '" & lTree.P("mark" & lSide) & "'" & vbLf)
                ' The script must be executable for the start to work, which assumes a system with
                ' chmod and /bin/sh.
                Process.Start("chmod", "+x " & lScript).WaitForExit()
            Next
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            ' A failed start shows a message box on this thread; the guard closes it so the test
            ' fails instead of waiting.
            Dim lGuard As New Timer With {.Interval = 500}
            AddHandler lGuard.Tick, Sub()
                                        ' Every form other than the main window is closed on each
                                        ' tick.
                                        For Each lOther As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot lFrm).ToList
                                            lOther.Close()
                                        Next
                                    End Sub
            lGuard.Start()
            Try
                Analyse(lFrm)
                SelectRows(lFrm, lTree.P("1/run1.sh"))
                lFrm.CmdOpen1.PerformClick()
                PumpUntil(Function() File.Exists(lTree.P("mark1")))

                ' run2.sh exists only on side 2, so its mark shows that CmdOpen2 started the side
                ' 2 file and not the missing side 1 path.
                SelectRows(lFrm, lTree.P("1/run2.sh"))
                lFrm.CmdOpen2.PerformClick()
                PumpUntil(Function() File.Exists(lTree.P("mark2")))
            Finally
                ' The guard is disposed before the main window closes, so it cannot close anything
                ' during shutdown.
                lGuard.Dispose()
                lFrm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Closing the main window while an analysis runs must stop it.
    ''' </summary>
    <Fact>
    Public Sub Close_StopsTheRunningAnalysis()
        Using lTree As New ClsTree
            lTree.Put("1/only1.txt", "x")
            Dim lFrm As FrmPrinc = OpenForm(lTree)
            lFrm.CmdWork.PerformClick()
            ' Waits until the analysis thread is listed so the test can keep a reference to it
            ' before closing.
            PumpUntil(Function() ClsBaseThread.GetObjects(GetType(ClsWork)).Count > 0)
            Dim lWork As ClsWork = ClsBaseThread.GetObjects(GetType(ClsWork))(0)
            lFrm.Close()
            PumpUntil(Function() Not lWork.IsRun)
            ' An empty Diff means the work ended before it recorded only1.txt.
            Assert.Empty(lWork.Diff)
        End Using
    End Sub

End Class
