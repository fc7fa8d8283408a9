Option Strict On
Option Explicit On 


Imports System.IO
Imports System.Text
Imports System.Security.Cryptography


Namespace Utility
    Public Class Encrypt
        ''' <summary>
        ''' Shared key string for callers that pass it to b and Decrypt; both calls must receive the
        ''' same key for a round trip to succeed.
        ''' </summary>
        Public Shared ReadOnly Property NormalKey() As String
            Get
                Return "YOUR_ENCRYPTION_KEY"
            End Get
        End Property

        ''' <summary>
        ''' Encrypts str with DES under key and returns the ciphertext as Base64; an empty input
        ''' returns "" without encrypting, and any exception also yields "".
        ''' </summary>
        Public Shared Function b(ByVal str As String, ByVal key As String) As String
            Dim input As String = str
            Dim passPhrase As String = key

            If input = "" Then Return ""

            Dim result As String
            Try
                '暗号化する文字列をバイト型配列に変換
                Dim inputBytes As Byte() = Encoding.UTF8.GetBytes(input)

                'DESCryptoServiceProviderオブジェクト作成
                Dim rijndael As New DESCryptoServiceProvider

                '共有鍵を設定
                'Keyの大きさの
                '配列にする
                Dim bytesKey As Byte() = Encoding.UTF8.GetBytes(passPhrase)
                ' The UTF-8 bytes of the key text are fitted to the DES key length of 8 bytes, and
                ' the same bytes become the IV, so a given input and key always produce the same
                ' output.
                rijndael.Key = ResizeBytesArray(bytesKey, rijndael.Key.Length)
                'IVの大きさの
                '配列にする
                rijndael.IV = ResizeBytesArray(bytesKey, rijndael.IV.Length)

                Dim ms As New System.IO.MemoryStream
                Dim encryptor As ICryptoTransform = rijndael.CreateEncryptor
                Dim cs As New CryptoStream(ms, encryptor, CryptoStreamMode.Write)
                cs.Write(inputBytes, 0, inputBytes.Length)
                ' FlushFinalBlock writes the padded last block; reading ms before this call would
                ' miss the trailing bytes.
                cs.FlushFinalBlock()
                Dim encBytes As Byte() = ms.ToArray
                cs.Close()
                ms.Close()

                'Base64で文字列に変更して結果を返す
                result = System.Convert.ToBase64String(encBytes)
            Catch
                result = ""
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Reverses b: it Base64-decodes the input, decrypts with the same key and IV derivation,
        ''' and reads the plaintext as UTF-8; bad Base64, a wrong key or bad padding is swallowed
        ''' and returns "".
        ''' </summary>
        Public Shared Function Decrypt(ByVal str As String, ByVal key As String) As String
            Dim input As String = str
            Dim passPhrase As String = key

            If input = "" Then Return ""

            Dim result As String = ""
            Try
                '暗号文をバイト型配列に変換
                Dim inputBytes As Byte() = System.Convert.FromBase64String(input)

                'DESCryptoServiceProviderオブジェクト作成
                Dim rijndael As New DESCryptoServiceProvider

                '共有鍵を設定
                'Keyの大きさの
                '配列にする
                Dim bytesKey As Byte() = Encoding.UTF8.GetBytes(passPhrase)
                rijndael.Key = ResizeBytesArray(bytesKey, rijndael.Key.Length)
                'IVの大きさの
                '配列にする
                rijndael.IV = ResizeBytesArray(bytesKey, rijndael.IV.Length)

                '復号するためのオブジェクトを取得
                Dim encryptor As ICryptoTransform = rijndael.CreateDecryptor

                Using ms As New MemoryStream(inputBytes)
                    Using cs As New CryptoStream(ms, encryptor, CryptoStreamMode.Read)
                        Using sr As New StreamReader(cs, Encoding.UTF8)
                            'ＣｒｙｐｔｏＳｔｒｅａｍから復号したデータを取得し、それを文字列に変換する
                            result = sr.ReadToEnd()

                        End Using
                    End Using
                End Using

            Catch
            End Try
            Return result
        End Function

        'バイトの配列を指定された大きさに変更する
        'ただし、bytesより大きいときは後ろを0で埋め
        '小さいときはbytesを繰り返しXOR（排他的論理和）演算する
        Private Shared Function ResizeBytesArray(ByVal bytes As Byte(), ByVal newSize As Integer) As Byte()
            Dim Bytes_ As Byte() = bytes
            Dim NewSize_ As Integer = newSize
            ' The result always has exactly newSize bytes, all starting at zero.
            Dim newBytes(NewSize_ - 1) As Byte
            If Bytes_.Length <= NewSize_ Then
                'もとの配列が指定された大きさと同じか小さい時
                Dim i As Integer
                For i = 0 To Bytes_.Length - 1
                    newBytes(i) = Bytes_(i)
                Next
            Else
                ' Longer inputs are folded so that byte i is XORed into position i mod newSize:
                ' with 10 key bytes and newSize 8, bytes 8 and 9 are XORed into positions 0 and 1,
                ' while a 5-byte key keeps bytes 0 to 4 and leaves positions 5 to 7 as zero.
                Dim i, j As Integer
                j = 0
                For i = 0 To Bytes_.Length - 1
                    newBytes(j) = CType(newBytes(j) Xor Bytes_(i), Byte)
                    j += 1
                    If j >= newBytes.Length Then j = 0
                Next
            End If
            Return newBytes

        End Function
    End Class
End Namespace
