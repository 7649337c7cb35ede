''' <summary>
''' The rules that the jobs rest on: name matching, the worker threads' retry and stop, the MD5 of a file
''' that cannot be read.
''' </summary>
Public Class RulesTests

    ''' <summary>
    ''' Folders a and b form one group against c; names match without regard to letter case, and a's
    ''' Sub and b's sub merge into one folder, so z.txt is the only difference.
    ''' </summary>
    <Fact>
    Public Sub Analyse_IgnoresLetterCaseAndMergesFoldersOfOneGroup()
        Using lTree As New ClsTree
            lTree.Put("a/Readme.TXT", "r")
            lTree.Put("a/Sub/x.txt", "x")
            lTree.Put("b/sub/y.txt", "y")
            lTree.Put("c/README.txt", "r")
            lTree.Put("c/SUB/X.TXT", "x")
            lTree.Put("c/SUB/y.txt", "y")
            lTree.Put("c/SUB/z.txt", "z")
            Dim lWork As New ClsWork({lTree.P("a"), lTree.P("b")}, {lTree.P("c")}, False)
            PumpUntil(Function() Not lWork.IsRun)
            Dim lDiff As ClsWork.ClsDiff = Assert.Single(lWork.Diff)
            Assert.Equal(ClsWork.ETypeDiff.Exist2, lDiff.TypeDiff)
            ' Name1 is built under a's Sub folder, spelled as on side 1, even though no such file
            ' exists.
            Assert.Equal(lTree.P("a/Sub/z.txt"), lDiff.Name1)
            Assert.Equal(lTree.P("c/SUB/z.txt"), lDiff.Name2)
        End Using
    End Sub

    <Fact>
    Public Sub DelegateThread_RefusesNothingAndRetriesOnlyWhenAsked()
        Assert.Throws(Of ArgumentException)(Sub()
                                                ' An action of Nothing is refused at construction
                                                ' with ArgumentException.
                                                Dim lBad As New ClsDelegateThread(Of Integer)("t", Nothing, Function(t, p, ex) False, 0)
                                            End Sub)
        For Each lRetry As Boolean In {True, False}
            Dim lRuns As Integer = 0
            Dim lThread As New ClsDelegateThread(Of Integer)("t",
                Sub(t, p)
                    lRuns += 1
                    If lRuns = 1 Then Throw New IOException("échec")
                End Sub,
                Function(t, p, ex) lRetry, 0)
            PumpUntil(Function() Not lThread.IsRun)
            Assert.Equal(If(lRetry, 2, 1), lRuns)
        Next
    End Sub

    <Fact>
    Public Sub StopAllThreads_WaitAndHurryEndsAWorkerThatIgnoresTheStop()
        Dim lStarted As Boolean = False
        Dim lWorker As New ClsDelegateThread("t",
            Sub(t)
                lStarted = True
                ' The worker sleeps forever and ignores any stop request, so only the
                ' wait-and-hurry path can end it.
                Threading.Thread.Sleep(Threading.Timeout.Infinite)
            End Sub,
            Function(t, ex) False)
        PumpUntil(Function() lStarted)
        ' StopAllThreads runs on its own background thread so that a hang fails PumpUntil after 60
        ' seconds instead of blocking the test.
        Dim lStop As New Threading.Thread(Sub() ClsBaseThread.StopAllThreads(True, True))
        lStop.IsBackground = True
        lStop.Start()
        PumpUntil(Function() Not lStop.IsAlive)
        Assert.False(lWorker.IsRun)
        Assert.Empty(ClsBaseThread.GetObjects(Nothing))
    End Sub

    <Fact>
    Public Sub HashMD5_EmptyForUnreadableAndNeverMatchesARealFile()
        Using lTree As New ClsTree
            ' A missing file and a folder both give an empty hash.
            Assert.Empty(MdlFriend.GetHashMD5(lTree.P("absent")))
            Assert.Empty(MdlFriend.GetHashMD5(lTree.P("1")))
            Dim lEmpty As String = lTree.Put("1/empty.txt", "")
            ' An empty file still gives a full 16-byte MD5 digest, so an unreadable file's empty
            ' hash can never equal a real file's.
            Assert.Equal(16, MdlFriend.GetHashMD5(lEmpty).Length)
            Assert.NotEqual(New ClsFichier(lEmpty).GetHashMD5, New ClsFichier(lTree.P("absent")).GetHashMD5)
        End Using
    End Sub

End Class
