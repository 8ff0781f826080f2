Imports System
Imports System.Text
Imports System.Web
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography

''' <summary>
''' Shared helpers: DES encryption of text with Base64 output, a key-value body format for
''' registration data, and an MD5 hex digest.
''' </summary>
Public Class CoreSecurity

    ''' <summary>
    ''' Fixed field order of the registration body. EncryptBody writes only these names, and
    ''' DecryptBody and VerifyKeys require all of them. GuidId is not in the list because it serves
    ''' as the key.
    ''' </summary>
    Protected Shared keys() As String = {"RegKey", "RegCPU", "RegMAC", "RegUser", "RegPhone", "RegEmail", "RegProgId", "RegDomenAndUser"}

    ''' <summary>
    ''' Hex text of ktemp1, two lowercase digits per byte. Encrypt and Decrypt use only its first 8
    ''' characters as the key.
    ''' </summary>
    Protected Shared ReadOnly Property ktemp() As String
        Get
            Dim l_key As String = ""
            For Each l_btr As Byte In ktemp1
                l_key += l_btr.ToString("x2")
            Next
            Return l_key
        End Get
    End Property

    Protected Shared ktemp1() As Byte = {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

    ''' <summary>
    ''' Writes one line per present name, "Name:&lt;tab&gt;Value" plus CRLF, in the order of keys;
    ''' absent names are skipped. A missing GuidId or any exception gives an empty string. The first
    ''' 8 characters of GuidId become the key.
    ''' </summary>
    Public Shared Function EncryptBody(ByRef p As Hashtable) As String
        Try
            If Not p.Contains("GuidId") Then Return ""
            Dim l_body As String = ""
            Dim l_key As String = p("GuidId").ToString
            For Each l_val As String In keys
                If p.Contains(l_val) Then l_body += l_val + ":" + vbTab + p(l_val).ToString + vbCrLf
            Next
            Return Encrypt(l_body, l_key)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Shared Function DecryptBody(ByVal body As String, ByVal key As String) As Hashtable
        Dim l_result As New Hashtable
        Dim l_val As String
        Try
            ' A failed Decrypt returns error text instead of throwing. That text normally has no
            ' ":<tab>" separator, so the key check below reports it as a missing key.
            l_val = Decrypt(body, key)
            Dim l_body As String() = Split(l_val, vbCrLf)
            For I = 0 To l_body.Length - 1
                ' Only text before the second separator is kept as the value. A duplicate name
                ' makes Hashtable.Add throw, and the catch turns that into an "error" entry.
                Dim line As String() = Split(l_body(I), ":" + vbTab)
                If line.Length > 1 Then
                    l_result.Add(line(0), line(1))
                End If
            Next
            ' The first name absent in keys order is reported, and the partial result is returned
            ' at once.
            For Each l_val In keys
                If Not l_result.Contains(l_val) Then
                    l_result.Add("error", "Нет ключа " + l_val)
                    Return l_result
                End If
            Next
        Catch ex As Exception
            l_result.Add("error", ex.Message)
            Return l_result
        End Try

        If l_result.Count = 0 Then l_result.Add("error", "Нет параметров")
        Return l_result

    End Function

    ''' <summary>
    ''' True only when every name in keys is present. The values themselves are not checked.
    ''' </summary>
    Public Shared Function VerifyKeys(ByRef p As Hashtable) As Boolean
        For Each l_key As String In keys
            If Not p.Contains(l_key) Then Return False
        Next
        Return True
    End Function

    Public Shared Function EncryptMd5(ByVal md5 As String) As String
        Dim szEncrypted As String
        Dim t As String = System.Text.Encoding.UTF8.GetString(ktemp1)
        szEncrypted = Encrypt(md5, ktemp)
        Return szEncrypted
    End Function

    Public Shared Function DecryptMd5(ByVal prefix As String) As String
        Dim szDecrypted As String
        Dim t As String = System.Text.Encoding.UTF8.GetString(ktemp1)
        szDecrypted = Decrypt(prefix, ktemp)
        Return szDecrypted
    End Function

    ''' <summary>
    ''' Шифрует хранимые пароли и строки подключения ключом программы (обратимо, см. DecryptString).
    ''' </summary>
    Public Shared Function EncryptString(ByVal strText As String) As String
        Return Encrypt(strText, ktemp)
    End Function

    Public Shared Function DecryptString(ByVal strText As String) As String
        Return Decrypt(strText, ktemp)
    End Function

    ' Encrypt
    Public Shared Function Encrypt(ByVal strText As String, ByVal strEncrKey As String) As String
        Dim byKey As Byte() = New Byte(-1) {}
        Dim sEncrypted As String

        ' Encrypt and Decrypt share this fixed IV table. A round trip works only with the same IV
        ' bytes and the same key.
        Dim IV() As Byte = {5, &H7D, &HC8, &HC, 83, 70, 18, 11, &H84, &HBE}
        Try
            ' Only the first 8 characters of the key are used. If their UTF-8 bytes are not
            ' exactly 8 (short or non-ASCII keys), DES throws, and the catch returns the exception
            ' message.
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(strEncrKey, 8))
            Dim des As New DESCryptoServiceProvider()
            Dim inputByteArray As Byte() = Encoding.UTF8.GetBytes(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateEncryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            ' The ciphertext is returned as Base64 so it can be stored as text. On any exception,
            ' the exception message is returned in its place.
            sEncrypted = Convert.ToBase64String(ms.ToArray())
        Catch ex As Exception
            Return ex.Message
        End Try

        Return sEncrypted
    End Function

    ' Decrypt
    Public Shared Function Decrypt(ByVal strText As String, ByVal sDecrKey As String) As String
        Dim byKey As Byte() = New Byte(-1) {}
        Dim IV() As Byte = {5, &H7D, &HC8, &HC, 83, 70, 18, 11, &H84, &HBE}
        ' FromBase64String replaces this starting array. Input that is not valid Base64 ends in
        ' the catch.
        Dim inputByteArray As Byte() = New Byte(strText.Length) {}

        Try
            byKey = System.Text.Encoding.UTF8.GetBytes(Left(sDecrKey, 8))
            Dim des As New DESCryptoServiceProvider()
            inputByteArray = Convert.FromBase64String(strText)
            Dim ms As New MemoryStream()
            Dim cs As New CryptoStream(ms, des.CreateDecryptor(byKey, IV), CryptoStreamMode.Write)
            cs.Write(inputByteArray, 0, inputByteArray.Length)
            cs.FlushFinalBlock()
            Dim encoding1 As System.Text.Encoding = System.Text.Encoding.UTF8

            ' The plaintext is read as UTF-8, matching Encrypt. A wrong key normally fails the
            ' padding check in FlushFinalBlock, and the exception message is returned instead.
            Return encoding1.GetString(ms.ToArray())
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function


    ''' <summary>
    ''' Hashes the bytes of the system default code page, so the same text can give a different hash
    ''' on a machine with another code page. The result is 32 lowercase hex characters.
    ''' </summary>
    Public Shared Function getMD5Hash(ByVal strToHash As String) As String
        Dim md5Obj As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte = System.Text.Encoding.Default.GetBytes(strToHash)
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""
        For Each b As Byte In bytesToHash
            strResult += b.ToString("x2")
        Next
        Return strResult
    End Function

    ''' <summary>
    ''' Returns the text between the first tag1 and the next tag2, or empty if either is absent.
    ''' Example: "a&lt;k&gt;v&lt;/k&gt;" with &lt;k&gt; and &lt;/k&gt; gives "v".
    ''' </summary>
    Private Shared Function GetStringByTag(ByVal strData As String, ByVal tag1 As String, ByVal tag2 As String) As String
        Dim l_arr() As String = Split(strData, tag1)
        If l_arr.Length <= 1 Then Return ""
        Dim l_arr2() As String = Split(l_arr(1), tag2)
        If l_arr2.Length <= 1 Then Return ""
        Return l_arr2(0)
    End Function


End Class
