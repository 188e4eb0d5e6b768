' IRmark helpers used by clsHMRC (modMain.vb): GenerateIRMark hands Base64Url the canonical Body
' text and reads the mark back from the file it names.
Namespace Global.vatfileroutines
    Public Class Base64Url
        ''' <summary>
        ''' Writes the IRmark of text to fileName: the Base64 of the SHA-1 digest of its UTF-8 bytes,
        ''' with nothing else in the file.
        ''' </summary>
        Public Sub EncodeString(ByVal text As String, ByVal fileName As String)
            Using sha As System.Security.Cryptography.SHA1 = System.Security.Cryptography.SHA1.Create()
                System.IO.File.WriteAllText(fileName, Convert.ToBase64String(sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))))
            End Using
        End Sub
    End Class
End Namespace

Namespace Global.nap.Util
    ''' <summary>
    ''' clsHMRC.Conxml and GenerateIRMark create one and use none of its members.
    ''' </summary>
    Public Class Base32
    End Class
End Namespace
