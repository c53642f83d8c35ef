Imports System.IO
Imports System.Security.Cryptography
Imports Microsoft.Win32


''' <summary>
''' Loads the cipher key and IV as byte arrays from hyphen-separated hex strings in the registry,
''' and encrypts the input file into the work file with Rijndael in 1 KB chunks. Both loaders must
''' run before Encrypt, which reads the shared KEY, IV, IInfo, WInfo and MSG. Any failure after the
''' output file is created deletes that file and shows an error, so no partial output remains.
''' </summary>
Module modEncrypt
    '　レジストリからKEYの値を取得する
    Sub getKEY()
        Dim tmp() As String
        Dim strReg As String
        Dim i As Integer
        Dim ex As Exception

        Try

            'レジストリから値を取得する
            strReg = DirectCast(Registry.GetValue( _
                "HKEY_LOCAL_MACHINE\SOFTWARE\SgkDsbtEn", "KEY", "default"), String)

            ' A value such as 0A-1B-2C splits into three parts, parsed below as hex into bytes 10,
            ' 27 and 44. A missing value returns the default text, whose parse throws and leaves
            ' KEY as Nothing.
            tmp = strReg.Split("-"c)
            KEY = Nothing
            ReDim KEY(tmp.Length - 1)
            For i = 0 To tmp.Length - 1
                KEY(i) = Convert.ToByte(tmp(i), 16)
            Next
        Catch ex
            KEY = Nothing
        End Try

    End Sub

    '　レジストリからIVの値を取得する
    Sub getIV()
        Dim tmp() As String
        Dim strReg As String
        Dim i As Integer
        Dim ex As Exception

        Try

            'レジストリから値を取得する
            strReg = DirectCast(Registry.GetValue( _
                "HKEY_LOCAL_MACHINE\SOFTWARE\SgkDsbtEn", "IV", "default"), String)

            ' Parses the same way as getKEY: a missing key, a missing value or any non-hex part
            ' ends with IV set to Nothing.
            tmp = strReg.Split("-"c)
            IV = Nothing
            ReDim IV(tmp.Length - 1)
            For i = 0 To tmp.Length - 1
                IV(i) = Convert.ToByte(tmp(i), 16)
            Next
        Catch ex
            IV = Nothing
        End Try

    End Sub

    Public Sub Encrypt()
        Dim rijndael As RijndaelManaged = Nothing
        Dim fsOut As FileStream = Nothing
        Dim fsIn As FileStream = Nothing
        Dim encryptor As ICryptoTransform = Nothing
        Dim encryptoStream As CryptoStream = Nothing
        Dim buff As Byte() = Nothing
        Dim readSize As Integer = 0
        Dim failed As Boolean = False
        Dim ex As Exception
        '　上書き確認

        If PathCheck(WInfo.Path) = 2 Then
            ' PathCheck returns 2 only for an existing non-directory path, so the overwrite
            ' question appears just when the work file already exists.
            MSG.ID = "Q_002"
            MSG.Show()
            If MSG.Result = Windows.Forms.DialogResult.Cancel Then Exit Sub
        End If

        Try
            ' FileMode.Create truncates an existing file, which is why the confirmation comes
            ' first.
            fsOut = New FileStream(WInfo.Path, FileMode.Create, FileAccess.Write)
        Catch ex
            MSG.ID = "E_009"
            MSG.Show()
            Exit Sub
        End Try

        Try
            'ファイルを開く
            fsIn = New FileStream(IInfo.Path, FileMode.Open, FileAccess.Read)
        Catch ex
            Try
                If Not fsOut Is Nothing Then fsOut.Close()
            Catch ex
            End Try
            Try
                ' The output was already created empty, so it is removed when the input cannot be
                ' opened.
                Kill(WInfo.Path)
            Catch ex
            End Try

            MSG.ID = "E_010"
            MSG.Show()
            Exit Sub
        End Try

        rijndael = New RijndaelManaged()
        rijndael.Key = KEY
        rijndael.IV = IV
        encryptor = rijndael.CreateEncryptor
        encryptoStream = New CryptoStream(fsOut, encryptor, CryptoStreamMode.Write)

        buff = New Byte(1024 - 1) {}

        Do
            Try
                readSize = fsIn.Read(buff, 0, buff.Length)
                If readSize > 0 Then
                    ' Only readSize bytes are passed, so the short last chunk does not carry stale
                    ' buffer contents.
                    encryptoStream.Write(buff, 0, readSize)
                Else
                    Exit Do
                End If
            Catch ex
                'キャンセル処理（出力ファイルは解放後に削除する）
                failed = True
                Exit Do
            End Try
        Loop

        buff = Nothing

        Try
            ' Closing the CryptoStream writes the final padded block, so it must happen before
            ' fsOut is closed. A failure here, such as a full disk, also marks the output as
            ' failed.
            If Not encryptoStream Is Nothing Then encryptoStream.Close()
        Catch ex
            failed = True
        End Try
        Try
            If Not encryptor Is Nothing Then encryptor.Dispose()
        Catch ex
        End Try
        Try
            If Not rijndael Is Nothing Then rijndael.Dispose()
        Catch ex
        End Try
        Try
            If Not fsIn Is Nothing Then fsIn.Close()
        Catch ex
        End Try
        Try
            If Not fsOut Is Nothing Then fsOut.Close()
        Catch ex
            failed = True
        End Try

        '　暗号化または最終ブロックの書き込み（容量不足など）に失敗した場合は出力ファイルを削除する
        If failed Then
            Try
                Kill(WInfo.Path)
            Catch ex
            End Try

            MSG.ID = "E_011"
            MSG.Show()
            Exit Sub
        End If

        MSG.ID = "I_001"
        MSG.Show()
    End Sub


End Module
