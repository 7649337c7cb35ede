' Wraps one file path. Size and modification time are read from disk on each call, while the MD5
' is computed once, as Base64, on first request.
Imports System.IO

Friend Class ClsFichier

    Private mFileName As String
    Private mMd5 As String = ""

    Public Sub New(ByVal pFileName As String)
        mFileName = pFileName
    End Sub

    Public ReadOnly Property FileName() As String
        Get
            Return Path.GetFileName(mFileName)
        End Get
    End Property

    Public ReadOnly Property FullName() As String
        Get
            Return mFileName
        End Get
    End Property

    Public ReadOnly Property Size() As Long
        Get
            ' Throws if the file no longer exists, as FileInfo.Length does.
            Dim oFile As New FileInfo(mFileName)
            Return oFile.Length
        End Get
    End Property

    Public ReadOnly Property GetHashMD5() As String
        Get
            ' An empty hash result is stored as a single space, so later calls return it instead
            ' of hashing again.
            If mMd5.Length = 0 Then
                Dim oMd5() As Byte = MdlFriend.GetHashMD5(mFileName)
                If oMd5.Length = 0 Then
                    mMd5 = " "
                Else
                    mMd5 = System.Convert.ToBase64String(oMd5)
                End If
            End If
            Return mMd5
        End Get
    End Property

    Public ReadOnly Property GetDateModif() As DateTime
        Get
            Return File.GetLastWriteTime(mFileName)
        End Get
    End Property

End Class
