Option Strict On
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography

Module mdlEncryption

    ''' <summary>
    ''' Shared provider field; each DES call replaces it with a new provider before use, so no
    ''' cipher state carries from one call to the next.
    ''' </summary>
    Private mCSP As SymmetricAlgorithm
    Private ByteConverter As New ASCIIEncoding
    ''' <summary>
    ''' DES needs an 8-byte key and an 8-byte IV, so these texts must each encode to exactly 8 ASCII
    ''' bytes or the Key and IV assignments below will throw.
    ''' </summary>
    Private mCSPKey() As Byte = ByteConverter.GetBytes("CHANGEME")
    Private mCSPIV() As Byte = ByteConverter.GetBytes("CHANGEIV")


    ''' <summary>
    ''' Encrypts the UTF-8 bytes of the input with DES in the provider's default mode and padding,
    ''' then Base64-encodes the cipher bytes. Any exception is swallowed and an empty string is
    ''' returned, so callers cannot tell a failure from empty output.
    ''' </summary>
    Public Function DESEncryptString(ByVal strData As String) As String
        Dim strCrypted As String = ""
        Try
            'must set up an instance
            mCSP = SetEnc(False)
            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV

            'create the encryptor
            Dim encryptor As ICryptoTransform = _
            mCSP.CreateEncryptor(mCSP.Key, mCSP.IV)

            ' Convert the string into a byte array.
            Dim inputbuffer As Byte() = _
            Encoding.UTF8.GetBytes(strData)

            ' convert array into CryptoStream
            Dim outputStream As New MemoryStream
            Dim cryptostream As New CryptoStream(outputStream, encryptor, _
                                                CryptoStreamMode.Write)

            'write encrypted data out
            cryptostream.Write(inputbuffer, 0, inputbuffer.Length)
            ' FlushFinalBlock writes the padded last block; without it the output would lack its
            ' final block and could not be decrypted.
            cryptostream.FlushFinalBlock()
            cryptostream.Close()

            'convert to string
            strCrypted = Convert.ToBase64String(outputStream.ToArray())
        Catch ex As Exception
            'do nothing
        End Try

        Return strCrypted
    End Function


    ''' <summary>
    ''' Reverses DESEncryptString by Base64-decoding the input, decrypting with the same key and IV,
    ''' and reading the bytes as UTF-8. Unlike encryption, errors such as malformed Base64 or bad
    ''' padding are rethrown to the caller.
    ''' </summary>
    Public Function DESDecryptString(ByVal strData As String) As String
        Dim strDecrypted As String = ""
        Try
            mCSP = SetEnc(False)

            mCSP.Key = mCSPKey
            mCSP.IV = mCSPIV

            'create the decryptor 
            Dim decryptor As ICryptoTransform = _
            mCSP.CreateDecryptor(mCSP.Key, mCSP.IV)

            'convert the string into a byte array
            Dim inputBuffer As Byte() = _
            Convert.FromBase64String(strData)

            'convert into crypto stream
            Dim outputStream As New MemoryStream
            Dim cryptoStream As New CryptoStream(outputStream, decryptor, _
            CryptoStreamMode.Write)

            'write decrypted data
            cryptoStream.Write(inputBuffer, 0, inputBuffer.Length)
            cryptoStream.FlushFinalBlock()
            cryptoStream.Close()

            'convert to string
            strDecrypted = Encoding.UTF8.GetString(outputStream.ToArray())
        Catch ex As Exception
            Throw
        End Try

        Return strDecrypted

    End Function

    ''' <summary>
    ''' Chooses DES or Triple DES by the flag, and both DES callers pass False. If constructing the
    ''' provider throws, it falls back to a DES provider.
    ''' </summary>
    Private Function SetEnc(ByVal blnTripleDES As Boolean) As SymmetricAlgorithm
        Try

            If blnTripleDES = False Then
                Return New DESCryptoServiceProvider
            Else
                Return New TripleDESCryptoServiceProvider
            End If

        Catch
            Return New DESCryptoServiceProvider
        End Try
    End Function


    Public Function RSAEncrypt(ByVal strData As String) As String
        Try
            Dim bytInput(), bytOutput() As Byte
            Dim baConverter As New ASCIIEncoding
            bytInput = baConverter.GetBytes(strData)
            Dim RSAServicProvider As New System.Security.Cryptography.RSACryptoServiceProvider
            bytOutput = RSAServicProvider.Encrypt(bytInput, False)
            RSAEncrypt = baConverter.GetString(bytOutput)
        Catch
        End Try
        Return strData
    End Function
    Public Function RSADecrypt(ByVal strData As String) As String
        Try
            Dim bytInput(), bytOutput() As Byte
            Dim baConverter As New ASCIIEncoding
            bytInput = baConverter.GetBytes(strData)
            Dim RSAServicProvider As New System.Security.Cryptography.RSACryptoServiceProvider
            bytOutput = RSAServicProvider.Decrypt(bytInput, False)
            RSADecrypt = baConverter.GetString(bytOutput)
        Catch
        End Try
        Return strData
    End Function


End Module
