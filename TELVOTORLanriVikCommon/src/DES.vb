Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' DES方式で暗号化・複合化を行う
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class DES
    ''' <summary>
    ''' 文字列を暗号化する
    ''' </summary>
    ''' <param name="str">暗号化する文字列</param>
    ''' <param name="key">パスワード</param>
    ''' <returns>暗号化された文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function EncryptString(ByVal str As String, ByVal key As String) As String
        '文字列をByte型配列に変換
        Dim plainText As Byte() = System.Text.Encoding.UTF8.GetBytes(str)

        'DESCryptoServiceProviderオブジェクトの作成
        Dim provider As New System.Security.Cryptography.DESCryptoServiceProvider()
        '共有鍵を設定
        Dim keyText As Byte() = System.Text.Encoding.UTF8.GetBytes(key)
        ' The UTF-8 key bytes are fitted to the provider's key length by ResizeBytesArray. For
        ' example, a 3-byte key is zero-padded to 8 bytes and a 12-byte key is XOR-folded to 8.
        provider.Key = ResizeBytesArray(keyText, provider.Key.Length)
        ' The IV comes from the same key bytes, so the same text and key always produce the same
        ' output.
        provider.IV = ResizeBytesArray(keyText, provider.IV.Length)
        '対称暗号化オブジェクトの作成
        Dim ms As New System.IO.MemoryStream()
        Dim encStream As New System.Security.Cryptography.CryptoStream( _
            ms, provider.CreateEncryptor(), _
            System.Security.Cryptography.CryptoStreamMode.Write)
        '書き込む
        encStream.Write(plainText, 0, plainText.Length)
        ' FlushFinalBlock writes the padded last block. Without it, ms.ToArray would miss the
        ' final bytes.
        encStream.FlushFinalBlock()
        '暗号化されたデータを取得
        Dim encrypted As Byte() = ms.ToArray()
        '閉じる
        encStream.Close()
        ms.Close()

        'Base64で文字列に変更して結果を返す
        Return System.Convert.ToBase64String(encrypted)
    End Function

    ''' <summary>
    ''' 暗号化された文字列を複合化する
    ''' </summary>
    ''' <param name="str">暗号化された文字列</param>
    ''' <param name="key">パスワード</param>
    ''' <returns>複合化された文字列</returns>
    ''' <remarks></remarks>
    Public Shared Function DecryptString(ByVal str As String, ByVal key As String) As String
        '対称暗号化オブジェクトの作成
        Dim provider As New System.Security.Cryptography.DESCryptoServiceProvider()
        '共有鍵を設定
        Dim keyText As Byte() = System.Text.Encoding.UTF8.GetBytes(key)
        ' Key and IV must be derived exactly as in EncryptString for decryption to reverse it. A
        ' different key normally makes ReadToEnd throw a CryptographicException when the padding
        ' check fails.
        provider.Key = ResizeBytesArray(keyText, provider.Key.Length)
        provider.IV = ResizeBytesArray(keyText, provider.IV.Length)
        'Base64で文字列をバイト型配列に変更
        Dim encrypted As Byte() = System.Convert.FromBase64String(str)
        '復号化されたデータを取得するためのストリーム
        Dim ms As New System.IO.MemoryStream( _
            encrypted)
        ' Reading from the CryptoStream decrypts on demand. The StreamReader decodes the result as
        ' UTF-8, matching EncryptString.
        Dim decStream As New System.Security.Cryptography.CryptoStream( _
            ms, provider.CreateDecryptor(), _
            System.Security.Cryptography.CryptoStreamMode.Read)
        '読み込む
        Dim sr As New System.IO.StreamReader( _
            decStream, System.Text.Encoding.UTF8)
        ' None of the exceptions raised here or by FromBase64String are caught, so they reach the
        ' caller.
        Dim decrypted As String = sr.ReadToEnd()
        '閉じる
        sr.Close()
        decStream.Close()
        ms.Close()

        Return decrypted
    End Function

    ''' <summary>
    ''' Byte型配列のサイズを拡大、縮小する
    ''' サイズが同じか拡大する場合は先頭から複製、縮小する場合は
    ''' ビットXORで畳み込まれる
    ''' </summary>
    ''' <param name="bytes">処理対象のByte型配列</param>
    ''' <param name="newSize">新しいサイズ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function ResizeBytesArray(ByVal bytes As Byte(), ByVal newSize As Integer) As Byte()
        ' The new array starts all zero, so positions beyond the input length stay zero when
        ' growing.
        Dim newBytes As Byte() = New Byte(newSize - 1) {}

        If bytes.Length <= newSize Then
            '指定された配列より大きいか同じ場合

            For i As Integer = 0 To bytes.Length - 1
                newBytes(i) = bytes(i)
            Next
        Else
            '指定された配列より小さい場合
            Dim index As Integer = 0
            ' Input bytes are XORed into positions cycling 0 to newSize-1. For 10 bytes into 8,
            ' newBytes(0)=b0 Xor b8, newBytes(1)=b1 Xor b9, and positions 2 to 7 keep b2 to b7.
            For i As Integer = 0 To bytes.Length - 1
                If index >= newBytes.Length Then
                    index = 0
                End If
                newBytes(index) = newBytes(index) Xor bytes(i)
                index += 1
            Next
        End If

        Return newBytes
    End Function


End Class
