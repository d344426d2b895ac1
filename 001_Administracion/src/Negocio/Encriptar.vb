Imports System.Security.Cryptography
Imports System.Text

Namespace Negocio
    ''' <summary>
    ''' Cifrado de los datos sensibles de los dispositivos MYSQL (IP, usuario, contraseña, puerto,
    ''' catálogo): AES con clave fija, texto en base64.
    ''' </summary>
    Public Class Encriptar
        ''' <summary>
        ''' SHA-256 gives 32 bytes, so AES uses a 256-bit key. It is computed once per process from
        ''' a constant text, so values encrypted in any run decrypt in any other.
        ''' </summary>
        Private Shared ReadOnly _clave As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes("Peaje_PELDARIA"))
        ''' <summary>
        ''' MD5 gives 16 bytes, the AES block size, which is why it serves as the IV. With a fixed
        ''' key and IV, the same input always gives the same output.
        ''' </summary>
        Private Shared ReadOnly _vector As Byte() = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes("Peaje_PELDARIA"))

        Public Function Encriptar(texto As String) As String
            ' Nothing and "" are returned as they are, without encryption, and DesEncriptrar does
            ' the same.
            If String.IsNullOrEmpty(texto) Then Return texto
            Using cifrado As Aes = Aes.Create()
                Using cifrador As ICryptoTransform = cifrado.CreateEncryptor(_clave, _vector)
                    Dim datos As Byte() = Encoding.UTF8.GetBytes(texto)
                    ' Aes.Create defaults to CBC with PKCS7 padding, and the ciphertext is stored
                    ' as base64 text.
                    Return Convert.ToBase64String(cifrador.TransformFinalBlock(datos, 0, datos.Length))
                End Using
            End Using
        End Function

        Public Function DesEncriptrar(texto As String) As String
            If String.IsNullOrEmpty(texto) Then Return texto
            Using cifrado As Aes = Aes.Create()
                Using descifrador As ICryptoTransform = cifrado.CreateDecryptor(_clave, _vector)
                    ' Text that is not valid base64 throws FormatException. Text that does not
                    ' decrypt throws CryptographicException. Neither is caught here.
                    Dim datos As Byte() = Convert.FromBase64String(texto)
                    Return Encoding.UTF8.GetString(descifrador.TransformFinalBlock(datos, 0, datos.Length))
                End Using
            End Using
        End Function
    End Class
End Namespace
