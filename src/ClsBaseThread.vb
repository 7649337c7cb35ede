' Runs one named background worker per subclass instance and keeps every running worker in a
' shared list, so workers can be found by type or all stopped together. Each worker registers
' itself, waits 500 ms and calls ProSubThread once. It repeats only when that call throws and
' ProErrThread returns True. StopThread clears the per-instance flag that gates each call, and a
' worker leaves the list only when its thread ends.
Imports System.Threading

Public MustInherit Class ClsBaseThread

    Private mThread As Thread
    ''' <summary>
    ''' Checked only before each ProSubThread call, so work that is already running sees the change
    ''' only if it polls this flag.
    ''' </summary>
    Protected mCanRun As Boolean = True
    Protected mHurry As Boolean = False
    Protected MustOverride Sub ProSubThread()
    Protected MustOverride Function ProErrThread(ByVal pEx As System.Exception) As Boolean

#Region "Partie Shared"

    Private Shared msLstThread As New List(Of ClsBaseThread)
    Protected Shared msCanRun As Boolean = True

    Private Shared Sub Add(ByVal pObj As ClsBaseThread)
        SyncLock msLstThread
            msLstThread.Add(pObj)
        End SyncLock
    End Sub

    Private Shared Sub Remove(ByVal pObj As ClsBaseThread)
        SyncLock msLstThread
            msLstThread.Remove(pObj)
        End SyncLock
    End Sub

    Friend Shared Sub StopAllThreads(Optional ByVal pWait As Boolean = False, Optional ByVal pHurry As Boolean = False)
        If pWait Then
            ' Each waited stop lasts until that thread's Finally removes it, so the first entry
            ' changes. An exception is swallowed and the loop goes on.
            Do While msLstThread.Count > 0
                Try
                    msLstThread(0).StopThread(True, pHurry)
                Catch ex As Exception
                End Try
            Loop
        Else
            ' Copies the list under the lock, then signals each worker outside it without waiting
            ' for any to end.
            Dim oLst As New List(Of ClsBaseThread)
            SyncLock msLstThread
                oLst.AddRange(msLstThread)
            End SyncLock
            For Each obj In oLst
                obj.StopThread()
            Next
        End If
    End Sub

    Friend Shared Function GetObjects(ByVal pType As System.Type) As List(Of ClsBaseThread)
        Dim oLst As New List(Of ClsBaseThread)
        SyncLock msLstThread
            For Each obj As ClsBaseThread In msLstThread
                ' A Nothing type returns every registered worker.
                If obj IsNot Nothing AndAlso (pType Is Nothing OrElse pType.IsInstanceOfType(obj)) Then
                    oLst.Add(obj)
                End If
            Next
        End SyncLock
        Return oLst
    End Function

#End Region

    Friend Sub New(ByVal pThreadName As String)
        mThread = New Thread(AddressOf Me.SubThread)
        mThread.Name = pThreadName
        ' The thread starts before derived constructors assign their fields. After registering,
        ' its first action is a 500 ms sleep.
        mThread.Start()
    End Sub

    Private Sub SubThread()

        Dim oOk As Boolean = False
        Add(Me)
        ' Remove is in the Finally so that a thread ended by Abort also leaves the list.
        Try
Boucle:
            oOk = False
            Try
                Thread.Sleep(500)
                If mCanRun And msCanRun Then ProSubThread()
            Catch ex As Exception
                Try
                    ' A retry needs the handler to return True with both flags still set.
                    ' Otherwise the loop falls through and the thread ends.
                    If ProErrThread(ex) And msCanRun And mCanRun Then oOk = True
                Catch ex1 As Exception
                End Try
            End Try
            If oOk Then GoTo Boucle
        Finally
            Remove(Me)
        End Try
    End Sub

    Friend Sub StopThread(Optional ByVal pWait As Boolean = False, Optional ByVal pHurry As Boolean = False)
        mHurry = pHurry
        mCanRun = False
        If pWait Then
            Dim oTick As Integer = Environment.TickCount
            Do While (Not mThread Is Nothing) AndAlso mThread.IsAlive
                ' With pHurry, Abort is issued once more than 5000 ms have passed, and then the
                ' timer restarts. Polling that begins at tick 1000 aborts after tick 6000, then
                ' again after about 11000 if the thread is still alive.
                If pHurry AndAlso (Environment.TickCount - 5000) > oTick Then
                    oTick = Environment.TickCount
                    mThread.Abort()
                Else
                    ' Pumps window messages while polling every 100 ms, so a call from the UI
                    ' thread keeps the interface responsive.
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(100)
                End If
            Loop
        End If
        GC.Collect()
    End Sub

    Friend ReadOnly Property IsRun() As Boolean
        Get
            If mThread Is Nothing OrElse Not mThread.IsAlive Then Return False
            Return True
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return mThread.Name
        End Get
    End Property

End Class
