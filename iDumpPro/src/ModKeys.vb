Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Xml.Serialization

Partial Module ModKeys
    Public AppIsRegistered As Boolean = False


    Public RegEmail As String = ""
    Public RegCode As String = ""
    Public Keys(10000) As String



    ''' <summary>
    ''' Loads the table of issued keys' codes. This copy ships none, so the table stays empty and
    ''' no code is found in it.
    ''' </summary>
    Public Sub initKeys()
        Array.Clear(Keys, 0, Keys.Length)
    End Sub

    ''' <summary>
    ''' Days of the trial used so far, counted from the first day the program ran on this account.
    ''' </summary>
    Public Function Stored_DaysLeft() As Object
        Dim firstRun As String = GetSetting("PodSafe", "Registration", "FirstRun", "")
        If firstRun = "" Then
            firstRun = Today.ToString("yyyy-MM-dd")
            SaveSetting("PodSafe", "Registration", "FirstRun", firstRun)
        End If
        Return DateDiff(DateInterval.Day, Date.ParseExact(firstRun, "yyyy-MM-dd", Nothing), Today)
    End Function

    Public Function isTrialExpired() As Boolean
        Dim ds_ As Object = Stored_DaysLeft()
        If ds_.ToString > 7 Then Return True
        Return False
    End Function

    Public Function isRegistered() As Boolean
        RegEmail = GetSetting("PodSafe", "Registration", "RegEmail", "")
        RegCode = GetSetting("PodSafe", "Registration", "RegCode", "")

        If isKeyValid(RegCode) Then Return True

        Dim f As New frmRegistration
        f.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        f.ShowDialog()
        f.Dispose()
        Return False
    End Function
    Public Function isKeyValid(ByVal RegKey As String) As Boolean
        Dim b As New BuildData
        If RegKey.Trim = "" Then Return False

        'Make sure Keys Are Loaded
        Try
            If Keys(0) = "" Then initKeys()
        Catch ex As Exception
            initKeys()
        End Try

        Dim Valid As Boolean = False

        Dim s As String = "KEY_AND_IV_PLACEHOLDER"
        Dim _iv As String = Right(s, 16)
        Dim _key As String = Left(s, 32)

        b.Key = ""

        Dim iv() As Byte = Encoding.ASCII.GetBytes(_iv)
        Try
            Dim key() As Byte = Encoding.ASCII.GetBytes(_key)
            Using myRijndael As Rijndael = Rijndael.Create()
                myRijndael.Key = key
                myRijndael.IV = iv

                Dim encrypted As Byte() = EncryptStringToBytes_Aes(RegKey, myRijndael.Key, myRijndael.IV)
                b.Key = Convert.ToBase64String(encrypted)
                Dim decrypted As String = DecryptStringFromBytes_Aes(encrypted, myRijndael.Key, myRijndael.IV)
            End Using
        Catch ex As Exception
            Console.WriteLine("Error: {0}", ex.Message)
        End Try

        Dim k As String = Array.Find(Keys, AddressOf b.CompareCode)
        If Not k Is Nothing Then
            If Not k.Trim = "" Then Valid = True
        End If

        If Valid Then
            SaveSetting("PodSafe", "Registration", "RegEmail", RegEmail)
            SaveSetting("PodSafe", "Registration", "RegCode", RegCode)
            Return True
        Else
            Return False
        End If
    End Function

    Private Function EncryptStringToBytes_Aes(ByVal plainText As String, ByVal Key() As Byte, ByVal IV() As Byte) As Byte()
        If plainText Is Nothing OrElse plainText.Length <= 0 Then
            Throw New ArgumentNullException("plainText")
        End If
        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If
        If IV Is Nothing OrElse IV.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If

        ' Create a Rijndael object
        ' with the specified key and IV.
        Using aesAlg As Rijndael = Rijndael.Create()
            aesAlg.Key = Key
            aesAlg.IV = IV

            ' Create an encryptor to perform the stream transform.
            Dim encryptor As ICryptoTransform = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)

            ' Create the streams used for encryption.
            Using msEncrypt As MemoryStream = New MemoryStream
                Using csEncrypt As CryptoStream = New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)
                    Using swEncrypt As StreamWriter = New StreamWriter(csEncrypt)
                        'Write all data to the stream.
                        swEncrypt.Write(plainText)
                    End Using
                    EncryptStringToBytes_Aes = msEncrypt.ToArray()
                End Using
            End Using
        End Using
    End Function

    Private Function DecryptStringFromBytes_Aes(ByVal cipherText() As Byte, ByVal Key() As Byte, ByVal IV() As Byte) As String
        ' Check arguments.
        If cipherText Is Nothing OrElse cipherText.Length <= 0 Then
            Throw New ArgumentNullException("cipherText")
        End If
        If Key Is Nothing OrElse Key.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If
        If IV Is Nothing OrElse IV.Length <= 0 Then
            Throw New ArgumentNullException("Key")
        End If

        ' Declare the string used to hold
        ' the decrypted text.
        Dim plaintext As String = Nothing

        ' Create a Rijndael object
        ' with the specified key and IV.
        Using aesAlg As Rijndael = Rijndael.Create()
            aesAlg.Key = Key
            aesAlg.IV = IV

            ' Create a decrytor to perform the stream transform.
            Dim decryptor As ICryptoTransform = aesAlg.CreateDecryptor(aesAlg.Key, aesAlg.IV)

            ' Create the streams used for decryption.
            Using msDecrypt As MemoryStream = New MemoryStream(cipherText)
                Using csDecrypt As CryptoStream = New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)
                    Using srDecrypt As StreamReader = New StreamReader(csDecrypt)
                        ' Read the decrypted bytes from the decrypting stream
                        ' and place them in a string.
                        plaintext = srDecrypt.ReadToEnd()
                    End Using
                End Using
            End Using
        End Using
        Return plaintext
    End Function
End Module
