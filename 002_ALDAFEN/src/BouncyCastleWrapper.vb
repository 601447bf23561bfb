Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Engines
Imports Org.BouncyCastle.Crypto.Modes
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.Crypto.Paddings
Imports Org.BouncyCastle.Crypto.Parameters

''' <summary>
''' Encrypts a byte array in place with Triple DES in CBC mode and zero-byte padding. The
''' constructor builds one cipher object, and each call reinitializes it with the caller's key and
''' IV before processing.
''' </summary>
Public Class BouncyCastleWrapper
    Private cipher As PaddedBufferedBlockCipher

    Public Sub New()
        Dim BlockChiperEngine As New DesEdeEngine()
        Dim ChiperModeEngine As New CbcBlockCipher(BlockChiperEngine)
        cipher = New PaddedBufferedBlockCipher(ChiperModeEngine, New ZeroBytePadding())
    End Sub

    Public Function Encrypt_3Des2KeyCbc(key As Byte(), data As Byte(), iv As Byte()) As Boolean
        cipher.Init(True, New ParametersWithIV(New KeyParameter(key), iv))
        ' The output size is rounded up to whole 8-byte blocks, so 10 input bytes give a 16-byte
        ' buffer.
        Dim EncryptedData As Byte() = New Byte(cipher.GetOutputSize(data.Length) - 1) {}
        Dim ProcessedBytes As Integer = cipher.ProcessBytes(data, EncryptedData, 0)
        cipher.DoFinal(EncryptedData, ProcessedBytes)
        ' Ciphertext replaces the caller's data array, so the Boolean return carries no result
        ' bytes.
        Buffer.BlockCopy(EncryptedData, 0, data, 0, data.Length)
        Return True
    End Function
End Class
