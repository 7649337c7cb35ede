' Builds an in-memory tree of a directory. Each node maps lower-cased file names to ClsFichier and
' lower-cased subfolder names to child nodes. Work scans one path recursively and can be called
' again on other paths to merge their contents into the same tree.
Imports System.IO

Friend Class ClsDossier

    Private mDirName As String
    Private mPathName As String = ""
    Private mLstDir As New Generic.Dictionary(Of String, ClsDossier)
    Private mLstFil As New Generic.Dictionary(Of String, ClsFichier)

    Public Sub New(ByVal pDirName As String)
        mDirName = pDirName
    End Sub

    Public Sub Work(ByVal pDir As String)
        ' Only the first scanned path is kept, and later calls merge without changing it.
        If mPathName.Length = 0 Then mPathName = pDir
        For Each oStr As String In Directory.GetFiles(pDir)
            mLstFil.Item(Path.GetFileName(oStr).ToLower) = New ClsFichier(oStr)
        Next
        For Each oStr As String In Directory.GetDirectories(pDir)
            Dim oObj As ClsDossier = Nothing
            ' An existing child whose name matches, ignoring case, is rescanned and merged rather
            ' than replaced, whereas files with the same name are replaced.
            If mLstDir.TryGetValue(Path.GetFileName(oStr).ToLower, oObj) Then
                oObj.Work(oStr)
            Else
                mLstDir.Item(Path.GetFileName(oStr).ToLower) = New ClsDossier(Path.GetFileName(oStr))
                oObj = mLstDir.Item(Path.GetFileName(oStr).ToLower)
                oObj.Work(oStr)
            End If
        Next

    End Sub

    Public ReadOnly Property NbDir() As Integer
        Get
            ' Counts all descendants but not this node. A root with A and B, where A holds C,
            ' gives 2 + 1 = 3.
            Dim oCpt As Integer = mLstDir.Count
            For Each oObj As ClsDossier In mLstDir.Values
                oCpt += oObj.NbDir
            Next
            Return oCpt
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return mDirName
        End Get
    End Property

    Public ReadOnly Property PathName() As String
        Get
            Return mPathName
        End Get
    End Property

    Public ReadOnly Property LstDir() As Generic.Dictionary(Of String, ClsDossier)
        Get
            Return mLstDir
        End Get
    End Property

    Public ReadOnly Property LstFil() As Generic.Dictionary(Of String, ClsFichier)
        Get
            Return mLstFil
        End Get
    End Property

End Class
