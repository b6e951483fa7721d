Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts licence data with AES under a key made from a program key, and reports the drive
''' serial that binds program keys to this machine.
''' </summary>
Public Class Crypto

    Private Declare Auto Function GetVolumeInformation Lib "kernel32.dll" (ByVal rootPathName As String,
        ByVal volumeNameBuffer As StringBuilder, ByVal volumeNameSize As Integer, ByRef volumeSerialNumber As UInteger,
        ByRef maximumComponentLength As UInteger, ByRef fileSystemFlags As UInteger,
        ByVal fileSystemNameBuffer As StringBuilder, ByVal fileSystemNameSize As Integer) As Boolean

    ''' <summary>
    ''' The drive's serial as the system reports it. Where it reports none, as under Mono on
    ''' Linux, a value derived from this machine's id, the same from run to run.
    ''' </summary>
    Public Function GetHDSerial(ByVal drive As String) As String
        Dim serial As UInteger
        If Environment.OSVersion.Platform = PlatformID.Win32NT AndAlso
           GetVolumeInformation(drive & ":\", Nothing, 0, serial, 0, 0, Nothing, 0) Then
            Return serial.ToString("X8")
        End If

        Dim machineId As String = Environment.MachineName
        If File.Exists("/etc/machine-id") Then machineId = File.ReadAllText("/etc/machine-id").Trim()
        Using sha As SHA256 = SHA256.Create()
            Return BitConverter.ToUInt32(sha.ComputeHash(Encoding.UTF8.GetBytes(machineId)), 0).ToString("X8")
        End Using
    End Function

    ''' <summary>The text encrypted under the key, with its random IV in front.</summary>
    Public Function Encrypt(ByVal plainText As String, ByVal key As String) As Byte()
        Using cipher As Aes = CreateCipher(key)
            cipher.GenerateIV()
            Dim data() As Byte = Encoding.UTF8.GetBytes(plainText)
            Using encryptor As ICryptoTransform = cipher.CreateEncryptor()
                Return cipher.IV.Concat(encryptor.TransformFinalBlock(data, 0, data.Length)).ToArray()
            End Using
        End Using
    End Function

    ''' <summary>Throws CryptographicException for data made under another key, or damaged.</summary>
    Public Function Decrypt(ByVal cipherData() As Byte, ByVal key As String) As String
        Using cipher As Aes = CreateCipher(key)
            Dim ivLength As Integer = cipher.BlockSize \ 8
            cipher.IV = cipherData.Take(ivLength).ToArray()
            Using decryptor As ICryptoTransform = cipher.CreateDecryptor()
                Return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(cipherData, ivLength, cipherData.Length - ivLength))
            End Using
        End Using
    End Function

    Private Function CreateCipher(ByVal key As String) As Aes
        Dim cipher As Aes = Aes.Create()
        Using sha As SHA256 = SHA256.Create()
            cipher.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(key))
        End Using
        Return cipher
    End Function
End Class
