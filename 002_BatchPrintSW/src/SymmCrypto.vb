''' <summary>
''' Symmetric encryption of short strings (registry names and values). The key text is hashed
''' (MD5) into the provider's key and IV, so the same text and key always give the same output,
''' written as upper-case hex so that it can serve as a registry section name.
''' </summary>
Public Class SymmCrypto

    Public Enum SymmProvEnum
        DES
    End Enum

    Private m_oProvider As System.Security.Cryptography.SymmetricAlgorithm

    Public Sub New(ByVal eProvider As SymmProvEnum)
        Select Case eProvider
            Case SymmProvEnum.DES
                m_oProvider = New System.Security.Cryptography.DESCryptoServiceProvider
        End Select
    End Sub

    ''' <summary>
    ''' Sets the provider's key and IV from the key text: the first bytes of its MD5 hash.
    ''' </summary>
    Private Sub SetKey(ByVal sKey As String)
        Dim bHash() As Byte = System.Security.Cryptography.MD5.Create.ComputeHash(System.Text.Encoding.UTF8.GetBytes(sKey))
        Dim bKey(m_oProvider.KeySize \ 8 - 1) As Byte
        Dim bIV(m_oProvider.BlockSize \ 8 - 1) As Byte
        Array.Copy(bHash, 0, bKey, 0, bKey.Length)
        Array.Copy(bHash, bHash.Length - bIV.Length, bIV, 0, bIV.Length)
        m_oProvider.Key = bKey
        m_oProvider.IV = bIV
    End Sub

    ''' <summary>
    ''' Encrypts sText with sKey; returns the cipher as hex.
    ''' </summary>
    Public Function e(ByVal sText As String, ByVal sKey As String) As String
        SetKey(sKey)
        Dim bIn() As Byte = System.Text.Encoding.UTF8.GetBytes(sText)
        Dim bOut() As Byte = m_oProvider.CreateEncryptor.TransformFinalBlock(bIn, 0, bIn.Length)
        Return BitConverter.ToString(bOut).Replace("-", "")
    End Function

    ''' <summary>
    ''' Decrypts the hex that e gave with the same sKey. Text that e did not make with that key
    ''' (an empty setting, a mistyped key) gives "".
    ''' </summary>
    Public Function d(ByVal sText As String, ByVal sKey As String) As String
        Try
            SetKey(sKey)
            Dim bIn(sText.Length \ 2 - 1) As Byte
            For i As Integer = 0 To bIn.Length - 1
                bIn(i) = Convert.ToByte(sText.Substring(2 * i, 2), 16)
            Next
            Return System.Text.Encoding.UTF8.GetString(m_oProvider.CreateDecryptor.TransformFinalBlock(bIn, 0, bIn.Length))
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
