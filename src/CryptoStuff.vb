Imports System.IO

''' <summary>
''' The program's encrypted text files hold AES_Encrypt text (ZG_Module), one piece a line, as
''' the key file does.
''' </summary>
Public NotInheritable Class CryptoStuff

    ''' <summary>
    ''' Writes OutFile with each line of InFile passed through AES_Decrypt with Password (a line
    ''' that does not decrypt comes out empty). On any failure no OutFile is left.
    ''' </summary>
    Public Shared Sub DecryptFile(ByVal Password As String, ByVal InFile As String, ByVal OutFile As String)
        Dim sLine As String = ""
        Try
            Using sr As New StreamReader(InFile, System.Text.Encoding.Default, True)
                Using sw As New StreamWriter(OutFile, False, System.Text.Encoding.Default)
                    Do While Not sr.EndOfStream
                        sLine = sr.ReadLine.Trim
                        If sLine = "" Then
                            sw.WriteLine()
                        Else
                            sw.WriteLine(AES_Decrypt(sLine, Password))
                        End If
                    Loop
                    sw.Close()
                End Using
                sr.Close()
            End Using
        Catch ex As Exception
            Try
                If File.Exists(OutFile) Then File.Delete(OutFile)
            Catch
            End Try
        End Try
        sLine = ""
    End Sub

End Class
