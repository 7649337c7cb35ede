' Compares two groups of root folders by name and reports the differences between them, running on
' a worker thread derived from ClsBaseThread. ProSubThread first gathers the direct files of each
' group into flat dictionaries and merges same-named subfolders into ClsDossier entries. It then
' runs AnalyseDiff, which finds changed files and entries only in group 1, and AnalyseDiff2, which
' finds entries only in group 2. Both append to one shared list of ClsDiff. While working, the
' thread writes labels and two progress counter pairs that the read-only accessors expose.
Imports System.IO
Imports System.Threading
Imports System.Collections.ObjectModel

Friend Class ClsWork
    Inherits ClsBaseThread

#Region "Class interne"

    ''' <summary>
    ''' Holds one difference. Name1 is always the group-1 path and Name2 the group-2 path, even when
    ''' only one of them exists on disk.
    ''' </summary>
    Friend Class ClsDiff
        Private mTypeDiff As ETypeDiff = ETypeDiff.Aucun
        Private mName1 As String
        Private mName2 As String

        Public Sub New(ByVal pTypeDiff As ETypeDiff, ByVal pName1 As String, ByVal pName2 As String)
            Me.mTypeDiff = pTypeDiff
            Me.mName1 = pName1
            Me.mName2 = pName2
        End Sub

        Public ReadOnly Property TypeDiff() As ETypeDiff
            Get
                Return Me.mTypeDiff
            End Get
        End Property

        Public ReadOnly Property Name1() As String
            Get
                Return Me.mName1
            End Get
        End Property

        Public ReadOnly Property Name2() As String
            Get
                Return Me.mName2
            End Get
        End Property
    End Class

#End Region

#Region "Start..."

    ''' <summary>
    ''' Values are bit flags combined with Or. A file on both sides with different content is Exist1
    ''' Or Exist2 Or ExistDiff, which is 7.
    ''' </summary>
    Friend Enum ETypeDiff
        Aucun = 0
        Exist1 = 1
        Exist2 = 2
        ExistDiff = 4
        ErrLect = 8
    End Enum

    ''' <summary>
    ''' Progress state written by the worker thread: PB1 tracks the outer step and PB2 the items
    ''' inside it. Max starts at 1 and Val at 0, so a bar reads empty before the first update.
    ''' </summary>
    Private mLbl1 As String = ""
    Private mLbl2 As String = ""
    Private mPB1Max As Integer = 1
    Private mPB1Val As Integer = 0
    Private mPB2Max As Integer = 1
    Private mPB2Val As Integer = 0

    Private mCtrlSimpl As Boolean = False

    ''' <summary>
    ''' Keys are lower-cased names, so matching between the two groups ignores case.
    ''' </summary>
    Private mLstDir1 As New Dictionary(Of String, ClsDossier)
    Private mLstFil1 As New Dictionary(Of String, ClsFichier)
    Private mLstDir2 As New Dictionary(Of String, ClsDossier)
    Private mLstFil2 As New Dictionary(Of String, ClsFichier)

    Public Sub New(ByVal pDirs1() As String, ByVal pDirs2() As String, ByVal pCtrlSimpl As Boolean)
        MyBase.New("Thread d'analyse racine")
        Me.mCtrlSimpl = pCtrlSimpl
        Me.mGrp1 = pDirs1
        Me.mGrp2 = pDirs2
    End Sub

    Private mGrp1() As String = Nothing, mGrp2() As String = Nothing
    Private mLstDiff As New List(Of ClsDiff)

    Protected Overrides Sub ProSubThread()
        ' Polls every 10 ms until both groups are set, and gives up if either run flag is cleared.
        While Me.mCanRun And ClsBaseThread.msCanRun And ((Me.mGrp1 Is Nothing) Or (Me.mGrp2 Is Nothing))
            Thread.Sleep(10)
        End While
        If (Me.mCanRun = False) OrElse (ClsBaseThread.msCanRun = False) Then Exit Sub

        'Créer la liste des fichiers et des dossiers
        Me.mPB1Max = Me.mGrp1.Length
        For Each Rec As String In Me.mGrp1
            If (Me.mCanRun = False) OrElse (ClsBaseThread.msCanRun = False) Then Exit Sub
            ' IndexOf returns the first match, so a root listed twice reports the same position
            ' both times.
            Me.mPB1Val = Array.IndexOf(Me.mGrp1, Rec) + 1
            Me.mPB2Max = Directory.GetFiles(Rec).Length + Directory.GetDirectories(Rec).Length
            Me.mPB2Val = 0
            Me.mLbl1 = Rec
            For Each Rec2 As String In Directory.GetFiles(Rec)
                Me.mLbl1 = Rec2
                ' The indexer replaces an existing entry, so when two roots hold a file with the
                ' same name, the root listed later wins.
                Me.mLstFil1(Path.GetFileName(Rec2).ToLower) = New ClsFichier(Rec2)
                Me.mPB2Val += 1
            Next
            For Each Rec2 As String In Directory.GetDirectories(Rec)
                Me.mLbl1 = Rec2
                If (Me.mCanRun = False) Then Exit Sub
                Dim Dos As ClsDossier = Nothing
                ' A folder name already seen under an earlier root reuses its ClsDossier, so Work
                ' is called once for each root that contains that name.
                If Me.mLstDir1.TryGetValue(Path.GetFileName(Rec2).ToLower, Dos) Then
                    Dos.Work(Rec2)
                Else
                    Me.mLstDir1(Path.GetFileName(Rec2).ToLower) = New ClsDossier(Path.GetFileName(Rec2))
                    Dos = Me.mLstDir1(Path.GetFileName(Rec2).ToLower)
                    Dos.Work(Rec2)
                End If
                Me.mPB2Val += 1
            Next
        Next
        If (Me.mCanRun = False) OrElse (ClsBaseThread.msCanRun = False) Then Exit Sub
        Me.mPB1Max = Me.mGrp2.Length
        For Each Rec As String In Me.mGrp2
            If (Me.mCanRun = False) OrElse (ClsBaseThread.msCanRun = False) Then Exit Sub
            Me.mPB1Val = Array.IndexOf(Me.mGrp2, Rec) + 1
            Me.mPB2Max = Directory.GetFiles(Rec).Length + Directory.GetDirectories(Rec).Length
            Me.mPB2Val = 0
            Me.mLbl1 = Rec
            For Each Rec2 As String In Directory.GetFiles(Rec)
                Me.mLbl1 = Rec2
                Me.mLstFil2(Path.GetFileName(Rec2).ToLower) = New ClsFichier(Rec2)
                Me.mPB2Val += 1
            Next
            For Each Rec2 As String In Directory.GetDirectories(Rec)
                Me.mLbl1 = Rec2
                If (Me.mCanRun = False) Then Exit Sub
                Dim Dos As ClsDossier = Nothing
                If Me.mLstDir2.TryGetValue(Path.GetFileName(Rec2).ToLower, Dos) Then
                    Dos.Work(Rec2)
                Else
                    Me.mLstDir2(Path.GetFileName(Rec2).ToLower) = New ClsDossier(Path.GetFileName(Rec2))
                    Dos = Me.mLstDir2(Path.GetFileName(Rec2).ToLower)
                    Dos.Work(Rec2)
                End If
                Me.mPB2Val += 1
            Next
        Next

        'PB sur les dossiers
        Dim NbDir As Integer = Me.mLstDir1.Count
        For Each Rec As ClsDossier In Me.mLstDir1.Values
            NbDir += Rec.NbDir
        Next
        Me.mPB1Max = NbDir
        Me.mPB1Val = 0

        ' Order matters. The first pass records changed and group-1-only entries, and the second
        ' adds group-2-only entries to the same list.
        Me.AnalyseDiff(Nothing, Nothing)
        Me.AnalyseDiff2(Nothing, Nothing)

    End Sub

    Protected Overrides Function ProErrThread(ByVal pEx As Exception) As Boolean
        If TypeOf pEx Is ThreadAbortException = False Then
            MessageBox.Show("Erreur dans le thread : " & Me.Name & ", exception : " & vbCrLf & _
                    pEx.ToString, "Erreur", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Passing Nothing for both arguments means the root level. The method recurses only into
    ''' folders present on both sides. A folder missing from group 2 is recorded once as a whole,
    ''' without its contents.
    ''' </summary>
    Private Sub AnalyseDiff(ByVal pDir1 As ClsDossier, ByVal pDir2 As ClsDossier)
        If Me.mCanRun = False Then Exit Sub
        Me.mPB1Val += 1
        Dim Dir1 As Dictionary(Of String, ClsDossier)
        Dim Dir2 As Dictionary(Of String, ClsDossier)
        Dim Fil1 As Dictionary(Of String, ClsFichier)
        Dim Fil2 As Dictionary(Of String, ClsFichier)
        If pDir1 Is Nothing Then
            Dir1 = Me.mLstDir1 : Dir2 = Me.mLstDir2 : Fil1 = Me.mLstFil1 : Fil2 = Me.mLstFil2
            Me.mLbl1 = "Racine"
        Else
            Dir1 = pDir1.LstDir : Dir2 = pDir2.LstDir : Fil1 = pDir1.LstFil : Fil2 = pDir2.LstFil
            Me.mLbl1 = pDir1.PathName
        End If
        Me.mPB2Max = Fil1.Count : Me.mPB2Val = 0
        Dim Fic As ClsFichier = Nothing
        For Each Rec As ClsFichier In Fil1.Values
            Me.mPB2Val += 1 : Me.mLbl2 = Rec.FileName
            If Fil2.TryGetValue(Me.mLbl2.ToLower, Fic) Then
                ' Hashing is skipped only when the simple check is on and both size and
                ' modification date match. With the simple check off, every same-named pair is
                ' hashed, even when the sizes differ.
                If (Rec.Size = Fic.Size) AndAlso (Me.mCtrlSimpl AndAlso Rec.GetDateModif = Fic.GetDateModif) Then Continue For
                If Rec.GetHashMD5 <> Fic.GetHashMD5 Then
                    Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist1 Or ETypeDiff.Exist2 Or ETypeDiff.ExistDiff, Rec.FullName, Fic.FullName))
                End If
            ElseIf pDir1 Is Nothing Then
                ' At the root, the missing group-2 path is built from the first group-2 folder.
                ' For example, root "D:\B" and file "a.txt" give "D:\B\a.txt".
                Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist1, Rec.FullName, Path.Combine(Me.mGrp2(0), Me.mLbl2)))
            Else
                Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist1, Rec.FullName, Path.Combine(pDir2.PathName, Me.mLbl2)))
            End If
        Next
        Dim Dos As ClsDossier = Nothing
        For Each Rec As ClsDossier In Dir1.Values
            If Dir2.TryGetValue(Rec.Name.ToLower, Dos) Then
                Me.AnalyseDiff(Rec, Dos)
            ElseIf pDir1 Is Nothing Then
                Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist1, Rec.PathName, Path.Combine(Me.mGrp2(0), Rec.Name)))
            Else
                Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist1, Rec.PathName, Path.Combine(pDir2.PathName, Rec.Name)))
            End If
        Next

    End Sub

    ''' <summary>
    ''' Mirror of AnalyseDiff that walks the group-2 side. It adds only Exist2 entries, because
    ''' changed files were already recorded by the first pass.
    ''' </summary>
    Private Sub AnalyseDiff2(ByVal pDir1 As ClsDossier, ByVal pDir2 As ClsDossier)
        If Me.mCanRun = False Then Exit Sub
        ' The counter keeps growing from where the first pass stopped. The PB1Val getter caps it
        ' at PB1Max.
        Me.mPB1Val += 1
        Dim Dir1 As Dictionary(Of String, ClsDossier)
        Dim Dir2 As Dictionary(Of String, ClsDossier)
        Dim Fil1 As Dictionary(Of String, ClsFichier)
        Dim Fil2 As Dictionary(Of String, ClsFichier)
        If pDir1 Is Nothing Then
            Dir1 = Me.mLstDir1 : Dir2 = Me.mLstDir2 : Fil1 = Me.mLstFil1 : Fil2 = Me.mLstFil2
            Me.mLbl1 = "Racine"
        Else
            Dir1 = pDir1.LstDir : Dir2 = pDir2.LstDir : Fil1 = pDir1.LstFil : Fil2 = pDir2.LstFil
            Me.mLbl1 = pDir1.PathName
        End If
        Me.mPB2Max = Fil2.Count : Me.mPB2Val = 0
        Dim Fic As ClsFichier = Nothing
        For Each Rec As ClsFichier In Fil2.Values
            Me.mPB2Val += 1 : Me.mLbl2 = Rec.FileName
            If Fil1.TryGetValue(Me.mLbl2.ToLower, Fic) = False Then
                If pDir2 Is Nothing Then
                    Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist2, Path.Combine(Me.mGrp1(0), Me.mLbl2), Rec.FullName))
                Else
                    Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist2, Path.Combine(pDir1.PathName, Me.mLbl2), Rec.FullName))
                End If
            End If
        Next
        Dim Dos As ClsDossier = Nothing
        For Each Rec As ClsDossier In Dir2.Values
            If Dir1.TryGetValue(Rec.Name.ToLower, Dos) Then
                ' Arguments are swapped back so that pDir1 is always the group-1 folder when
                ' building paths.
                Me.AnalyseDiff2(Dos, Rec)
            ElseIf pDir2 Is Nothing Then
                Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist2, Path.Combine(Me.mGrp1(0), Rec.Name), Rec.PathName))
            Else
                Me.mLstDiff.Add(New ClsDiff(ETypeDiff.Exist2, Path.Combine(pDir1.PathName, Rec.Name), Rec.PathName))
            End If
        Next
    End Sub

#End Region

#Region "Accesseurs"

    Public ReadOnly Property Lbl1() As String
        Get
            Return Me.mLbl1
        End Get
    End Property

    Public ReadOnly Property Lbl2() As String
        Get
            Return Me.mLbl2
        End Get
    End Property

    Public ReadOnly Property PB1Max() As Integer
        Get
            Return Me.mPB1Max
        End Get
    End Property

    Public ReadOnly Property PB1Val() As Integer
        Get
            ' Clamping writes back to the field, so the progress bar never receives a value above
            ' its maximum.
            If Me.mPB1Val > Me.mPB1Max Then Me.mPB1Val = Me.mPB1Max
            Return Me.mPB1Val
        End Get
    End Property


    Public ReadOnly Property PB2Max() As Integer
        Get
            Return Me.mPB2Max
        End Get
    End Property

    Public ReadOnly Property PB2Val() As Integer
        Get
            If Me.mPB2Val > Me.mPB2Max Then Me.mPB2Val = Me.mPB2Max
            Return Me.mPB2Val
        End Get
    End Property

    ''' <summary>
    ''' AsReadOnly wraps the live list, so the returned view also shows entries added after the
    ''' call.
    ''' </summary>
    Public ReadOnly Property Diff() As ReadOnlyCollection(Of ClsDiff)
        Get
            Return Me.mLstDiff.AsReadOnly
        End Get
    End Property

#End Region

End Class
