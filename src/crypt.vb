Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts or decrypts the file filetoopen into filetosave with DES, keyed by the 8-character
''' password. A file that cannot be read or decrypted leaves nothing written.
''' </summary>
Public Class crypt

    Public filetoopen As String
    Public filetosave As String
    Public password As String
    Private mstrDirection As String

    Public Sub New(ByVal vstrDirection As String)
        mstrDirection = vstrDirection
    End Sub

    ''' <summary>Returns the plain text, or an empty StringBuilder when it cannot.</summary>
    Public Function cryptIt() As StringBuilder
        Dim des As New DESCryptoServiceProvider
        Dim abytKey() As Byte = Encoding.ASCII.GetBytes(password)
        Dim abytIn() As Byte
        Dim abytOut() As Byte
        Dim transform As ICryptoTransform

        Try
            abytIn = File.ReadAllBytes(filetoopen)
            If mstrDirection = "encrypt" Then
                transform = des.CreateEncryptor(abytKey, abytKey)
            Else
                transform = des.CreateDecryptor(abytKey, abytKey)
            End If
            abytOut = transform.TransformFinalBlock(abytIn, 0, abytIn.Length)
            File.WriteAllBytes(filetosave, abytOut)
            If mstrDirection = "encrypt" Then abytOut = abytIn
            Return New StringBuilder(Encoding.UTF8.GetString(abytOut))
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is CryptographicException OrElse TypeOf ex Is ArgumentException
            Return New StringBuilder
        End Try
    End Function

End Class
