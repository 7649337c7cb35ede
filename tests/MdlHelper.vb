<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared steps of the tests: a temporary tree with the folders "1" and "2", the main window shown
''' on both, and the waits that pump the message loop while the program's threads run.
''' </summary>
Friend Module MdlHelper

    Friend Class ClsTree
        Implements IDisposable

        Public ReadOnly Root As String = Path.Combine(Path.GetTempPath, "DiffRep_" & Guid.NewGuid.ToString("N"))

        Public Sub New()
            Directory.CreateDirectory(P("1"))
            Directory.CreateDirectory(P("2"))
        End Sub

        Public Function P(ByVal pRel As String) As String
            Return Path.Combine(Root, pRel)
        End Function

        ''' <summary>Writes a file, or makes a folder when pText is Nothing.</summary>
        Public Function Put(ByVal pRel As String, Optional ByVal pText As String = Nothing) As String
            If pText Is Nothing Then
                Directory.CreateDirectory(P(pRel))
            Else
                Directory.CreateDirectory(Path.GetDirectoryName(P(pRel)))
                File.WriteAllText(P(pRel), pText)
            End If
            Return P(pRel)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Directory.Delete(Root, True)
        End Sub
    End Class

    Friend Sub PumpUntil(ByVal pCond As Func(Of Boolean))
        Dim lEnd As Date = Date.Now.AddSeconds(60)
        Do Until pCond() OrElse Date.Now > lEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(pCond(), "La condition attendue n'est pas venue.")
    End Sub

    Friend Function OpenForm(ByVal pTree As ClsTree) As FrmPrinc
        ' A thread of an earlier test may still be ending; the tests look for the one they start.
        PumpUntil(Function() ClsBaseThread.GetObjects(Nothing).Count = 0)
        Dim lFrm As New FrmPrinc
        lFrm.Show()
        lFrm.Browse1.Lst.Items.Add(pTree.P("1"))
        lFrm.Browse2.Lst.Items.Add(pTree.P("2"))
        PumpUntil(Function() lFrm.CmdWork.Enabled)
        Return lFrm
    End Function

    ''' <summary>Clicks the button and waits until the thread that it starts has ended.</summary>
    Friend Function RunThread(ByVal pButton As Button) As ClsBaseThread
        pButton.PerformClick()
        PumpUntil(Function() ClsBaseThread.GetObjects(Nothing).Count > 0)
        Dim lThread As ClsBaseThread = ClsBaseThread.GetObjects(Nothing)(0)
        PumpUntil(Function() Not lThread.IsRun)
        Return lThread
    End Function

    ''' <summary>Runs the analysis and waits until the result list shows all of it.</summary>
    Friend Function Analyse(ByVal pFrm As FrmPrinc) As ClsWork
        Dim lWork As ClsWork = RunThread(pFrm.CmdWork)
        PumpUntil(Function() pFrm.CmdWork.Text = "&Analyser" AndAlso pFrm.LVResult.Items.Count = lWork.Diff.Count)
        Return lWork
    End Function

    ''' <summary>The result list as "Name1|Name2|ImageKey" lines, sorted.</summary>
    Friend Function Rows(ByVal pFrm As FrmPrinc) As String()
        Return pFrm.LVResult.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.ImageKey).OrderBy(Function(s) s).ToArray
    End Function

    ''' <summary>Selects exactly the result rows whose side 1 path is given.</summary>
    Friend Sub SelectRows(ByVal pFrm As FrmPrinc, ByVal ParamArray pNames1() As String)
        For Each lLV As ListViewItem In pFrm.LVResult.Items
            lLV.Selected = pNames1.Contains(lLV.Text)
        Next
        Application.DoEvents()
        Assert.Equal(pNames1.Length, pFrm.LVResult.SelectedItems.Count)
    End Sub

End Module
