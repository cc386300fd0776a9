Imports System.Security.Cryptography
Imports System.Text

Namespace AppState

    ''' <summary>
    ''' Encrypts text for storage and decrypts it again
    ''' </summary>
    Public NotInheritable Class StringCipher

        ''' <summary>
        ''' Encrypt text with a symmetric algorithm and a key phrase
        ''' </summary>
        ''' <param name="strProvider">Name of the algorithm, such as AES</param>
        ''' <param name="strKey">Key phrase</param>
        ''' <param name="strPlainText">Text to encrypt</param>
        ''' <returns>The random IV and the encrypted text, as Base64</returns>
        Public Shared Function EncryptString(ByVal strProvider As String, ByVal strKey As String, ByVal strPlainText As String) As String

            Using algorithm As SymmetricAlgorithm = CreateAlgorithm(strProvider, strKey)
                Dim plainBytes As Byte() = Encoding.UTF8.GetBytes(strPlainText)
                Dim cipherBytes As Byte() = algorithm.CreateEncryptor().TransformFinalBlock(plainBytes, 0, plainBytes.Length)
                Return Convert.ToBase64String(algorithm.IV.Concat(cipherBytes).ToArray())
            End Using

        End Function

        ''' <summary>
        ''' Decrypt text that EncryptString returned, with the same algorithm and key phrase
        ''' </summary>
        Public Shared Function DecryptString(ByVal strProvider As String, ByVal strKey As String, ByVal strCipherText As String) As String

            Dim storedBytes As Byte() = Convert.FromBase64String(strCipherText)
            Using algorithm As SymmetricAlgorithm = CreateAlgorithm(strProvider, strKey)
                Dim ivLength As Integer = algorithm.BlockSize \ 8
                algorithm.IV = storedBytes.Take(ivLength).ToArray()
                Return Encoding.UTF8.GetString(algorithm.CreateDecryptor().TransformFinalBlock(storedBytes, ivLength, storedBytes.Length - ivLength))
            End Using

        End Function

        ''' <summary>
        ''' The named algorithm with a key taken from the SHA-256 hash of the key phrase and a new IV
        ''' </summary>
        Private Shared Function CreateAlgorithm(ByVal strProvider As String, ByVal strKey As String) As SymmetricAlgorithm

            Dim algorithm As SymmetricAlgorithm = SymmetricAlgorithm.Create(strProvider)
            Using hash As SHA256 = SHA256.Create()
                algorithm.Key = hash.ComputeHash(Encoding.UTF8.GetBytes(strKey)).Take(algorithm.KeySize \ 8).ToArray()
            End Using
            Return algorithm

        End Function

    End Class

End Namespace
