Imports System.IO
Imports System.Security.Cryptography

Module MdlFriend
    '' <summary>
    '' Calculer le hash MD5 du fichier
    '' </summary>
    '' <param name="pFileName">Nom du fichier</param>
    Public Function GetHashMD5(ByVal pFileName As String) As Byte()
        ' Any failure returns an empty array instead of throwing, so callers must test its length.
        Try
            Dim lStream As New FileStream(pFileName, FileMode.Open, FileAccess.Read, FileShare.Read, 8192)

            GetHashMD5 = GetHashMD5(lStream)

            lStream.Close()

            lStream = Nothing
        Catch ex As Exception
            GetHashMD5 = New Byte() {}
        End Try
    End Function

    '' <summary>
    '' Calculer le hash d'un steam
    '' </summary>
    '' <param name="pStream">Stream</param>
    Public Function GetHashMD5(ByVal pStream As Stream) As Byte()
        Try
            Dim lMD5 As MD5 = New MD5CryptoServiceProvider
            ' Reads from the stream's current position to its end; Hash then holds the 16-byte
            ' result.
            lMD5.ComputeHash(pStream)
            GetHashMD5 = lMD5.Hash
            lMD5 = Nothing
        Catch ex As Exception
            GetHashMD5 = New Byte() {}
        End Try
    End Function

End Module
