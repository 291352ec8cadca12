Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Triple DES as the web service uses it: the service sends Base64 text, Decrypt gives back the
''' UTF-8 text it holds.
''' </summary>
Public Class _3desLib
    ''' <summary>
    ''' The key (24 bytes) and IV (8 bytes) as ASCII text, shared with the web service.
    ''' </summary>
    Public Const KEY As String = "DualUpdaterKey3DES-24byt"
    Public Const IV As String = "DualIV08"

    Public Function Decrypt(text As String) As String
        Using des As TripleDES = TripleDES.Create()
            des.Key = Encoding.ASCII.GetBytes(KEY)
            des.IV = Encoding.ASCII.GetBytes(IV)
            Dim dati As Byte() = Convert.FromBase64String(text)
            Return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(dati, 0, dati.Length))
        End Using
    End Function
End Class
