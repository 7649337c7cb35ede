''' <summary>
''' Adapts the base worker to delegates supplied by the caller. The work delegate is the body of
''' ProSubThread and the error delegate decides retries. Each delegate receives this instance and,
''' in the generic form, a stored parameter. Delegates can poll CanRun to stop early and Hurry to
''' learn that a hurried stop was requested.
''' </summary>
Friend NotInheritable Class ClsDelegateThread(Of TParam)
    Inherits ClsBaseThread

    Private mParam As TParam
    Private mSubThread As ClsDelegateThread(Of TParam).WorkThread
    Private mErrThread As ClsDelegateThread(Of TParam).ErrThread

    Public Delegate Sub WorkThread(ByVal pThread As ClsDelegateThread(Of TParam), ByVal pParams As TParam)
    Public Delegate Function ErrThread(ByVal pThread As ClsDelegateThread(Of TParam), ByVal pParams As TParam, ByVal pEx As System.Exception) As Boolean

    Public Sub New(ByVal pThreadName As String, ByVal pSubThread As ClsDelegateThread(Of TParam).WorkThread, ByVal pErrThread As ClsDelegateThread(Of TParam).ErrThread, ByVal pParam As TParam)
        MyBase.New(pThreadName)
        mParam = pParam
        mSubThread = pSubThread
        mErrThread = pErrThread
        ' The base constructor has already started the thread. A missing delegate therefore first
        ' clears the run flag, so ProSubThread never invokes Nothing, and then the constructor
        ' throws.
        If mSubThread Is Nothing Or mErrThread Is Nothing Then
            Me.StopThread()
            Throw New ArgumentException("Un paramètres a une valeur null (Nothing en Visual Basic)")
        End If
    End Sub

    Protected Overrides Sub ProSubThread()
        mSubThread.Invoke(Me, mParam)
    End Sub

    Protected Overrides Function ProErrThread(ByVal pEx As System.Exception) As Boolean
        ' Returning True retries the work after another 500 ms wait, provided the thread has not
        ' been stopped.
        Return mErrThread.Invoke(Me, mParam, pEx)
    End Function

    Public ReadOnly Property CanRun() As Boolean
        Get
            ' False once StopThread has been called or the shared flag is cleared. Long work
            ' should check it between steps.
            Return Me.mCanRun And ClsBaseThread.msCanRun
        End Get
    End Property

    Public ReadOnly Property Hurry() As Boolean
        Get
            Return Me.mHurry
        End Get
    End Property
End Class

''' <summary>
''' Same as the generic class, but no parameter is passed to the delegates.
''' </summary>
Friend NotInheritable Class ClsDelegateThread
    Inherits ClsBaseThread

    Private mSubThread As ClsDelegateThread.WorkThread
    Private mErrThread As ClsDelegateThread.ErrThread

    Public Delegate Sub WorkThread(ByVal pThread As ClsDelegateThread)
    Public Delegate Function ErrThread(ByVal pThread As ClsDelegateThread, ByVal pEx As System.Exception) As Boolean

    Public Sub New(ByVal pThreadName As String, ByVal pSubThread As ClsDelegateThread.WorkThread, ByVal pErrThread As ClsDelegateThread.ErrThread)
        MyBase.New(pThreadName)
        mSubThread = pSubThread
        mErrThread = pErrThread
        If mSubThread Is Nothing Or mErrThread Is Nothing Then
            Me.StopThread()
            Throw New ArgumentException("Un paramètres a une valeur null (Nothing en Visual Basic)")
        End If
    End Sub

    Protected Overrides Sub ProSubThread()
        mSubThread.Invoke(Me)
    End Sub

    Protected Overrides Function ProErrThread(ByVal pEx As System.Exception) As Boolean
        Return mErrThread.Invoke(Me, pEx)
    End Function

    Public ReadOnly Property CanRun() As Boolean
        Get
            Return Me.mCanRun And ClsBaseThread.msCanRun
        End Get
    End Property

    Public ReadOnly Property Hurry() As Boolean
        Get
            Return Me.mHurry
        End Get
    End Property

End Class
