Imports System.IO
Imports System.Security.Cryptography

Public Class EncryptTests
    Implements IDisposable

    ''' <summary>
    ''' Both are matched against the texts Driver records: Q001 by its start, I001 whole.
    ''' </summary>
    Private Const Q001 As String = "入力ファイルは電子媒体作成ツールでチェック済みですか？"
    Private Const I001 As String = "暗号化が終了しました。"

    ''' <summary>
    ''' A 32-byte key of 7, 14, 21 … 224 and a 16-byte IV of 254 down to 239, so each byte differs
    ''' and none overflows.
    ''' </summary>
    Private ReadOnly SecretKey As Byte() = Enumerable.Range(1, 32).Select(Function(i) CByte(i * 7)).ToArray()
    Private ReadOnly SecretIV As Byte() = Enumerable.Range(1, 16).Select(Function(i) CByte(255 - i)).ToArray()
    Private ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly Output As String = Directory.CreateDirectory(Path.Combine(Work, "out")).FullName
    ''' <summary>
    ''' 200 lines such as "1,申請者1,1000", joined by CR LF and taken as UTF-8, so the input spans many
    ''' cipher blocks.
    ''' </summary>
    Private ReadOnly Data As Byte() = Text.Encoding.UTF8.GetBytes(String.Join(vbCrLf, Enumerable.Range(1, 200).Select(Function(i) $"{i},申請者{i},{i * 1000}")))

    Public Sub New()
        ' BitConverter.ToString gives the dash-joined hex the installer stores; for example, the
        ' key starts 07-0E-15.
        Driver.SetKeyIV(BitConverter.ToString(SecretKey), BitConverter.ToString(SecretIV))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    Private Function DataFile(ByVal name As String) As String
        Dim file As String = Path.Combine(Work, name)
        IO.File.WriteAllBytes(file, Data)
        Return file
    End Function

    ''' <summary>Types input and output in the main window as Sub Main sets it up, clicks 暗号化 and answers each message in turn.</summary>
    Private Function Encrypt(ByVal input As String, ByVal outputFolder As String, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Dim run As New Driver
        ' One Answer per expected message box, in the order they appear; Run fails if any is left
        ' unused.
        For Each result As DialogResult In answers
            run.Answer(result)
        Next
        run.Run(Sub()
                    MSG = New clsMessage
                    getKEY()
                    getIV()
                    Dim form As New frmEncrypt
                    form.Show()
                    form.txtInput.Text = input
                    form.txtOutput.Text = outputFolder
                    form.btnEncrypt.PerformClick()
                    form.Hide()
                    form.Dispose()
                End Sub)
        Return run.Seen
    End Function

    <Fact>
    Public Sub Encrypt_WritesTheInputEncryptedWithKeyAndIV_IntoTheOutputFolder()
        ' The first OK confirms Q001, and the second closes the completion message I001.
        Dim seen As List(Of String) = Encrypt(DataFile(FILE_SYUTOKU), Output, DialogResult.OK, DialogResult.OK)

        Assert.Equal(2, seen.Count)
        Assert.StartsWith(Q001, seen(0))
        Assert.Equal(I001, seen(1))
        ' Decrypting the output with the same key and IV, using RijndaelManaged's default 128-bit
        ' block, CBC mode and PKCS7 padding, must give back Data byte for byte.
        Using aes As New RijndaelManaged With {.Key = SecretKey, .IV = SecretIV},
              plain As New MemoryStream,
              decrypting As New CryptoStream(IO.File.OpenRead(Path.Combine(Output, FILE_SYUTOKU)), aes.CreateDecryptor(), CryptoStreamMode.Read)
            decrypting.CopyTo(plain)
            Assert.Equal(Data, plain.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Check_RefusesEachWrongEntry_AndWritesNothing()
        Dim input As String = DataFile(FILE_HOUSYU)
        Dim missingInput As String = Path.Combine(Work, "none", FILE_HOUSYU)
        Dim missingOutput As String = Path.Combine(Work, "none")
        ' Each case is input, output, and the start of the one message expected; none reaches
        ' Q001, since only one answer is queued.
        Dim cases As String()() = {
            New String() {"", Output, "入力ファイルを指定してください。"},
            New String() {input, "", "出力先を指定してください。"},
            New String() {missingInput, Output, "入力ファイル（" & missingInput & "）が存在しません。"},
            New String() {DataFile("HOUSYU.TXT"), Output, "入力ファイルには電子申請データを指定してください。"},
            New String() {input, input, "出力先にファイルが指定されています。"},
            New String() {input, missingOutput, "出力先（" & missingOutput & "）が存在しません。"}}

        For Each entry As String() In cases
            Dim seen As List(Of String) = Encrypt(entry(0), entry(1), DialogResult.OK)

            ' Assert.Single also fails if a second message followed the refusal.
            Assert.StartsWith(entry(2), Assert.Single(seen))
        Next
        ' After every refusal the output folder is still empty and the input is unchanged.
        Assert.Empty(Directory.GetFileSystemEntries(Output))
        Assert.Equal(Data, IO.File.ReadAllBytes(input))
    End Sub

    <Fact>
    Public Sub Encrypt_AsksFirst_CancelWritesNothing_AndCancelAtOverwriteKeepsTheOldFile()
        ' Names are taken whatever their case, as Windows takes them.
        Dim seen As List(Of String) = Encrypt(DataFile("kiso.csv"), Output, DialogResult.Cancel)
        Assert.StartsWith(Q001, Assert.Single(seen))
        Assert.Empty(Directory.GetFileSystemEntries(Output))

        ' With a file already at the output name, the second message asks about it; Cancel there
        ' must leave its contents as they were.
        Dim existing As String = Path.Combine(Output, FILE_SYOYO)
        IO.File.WriteAllText(existing, "old")
        seen = Encrypt(DataFile(FILE_SYOYO), Output, DialogResult.OK, DialogResult.Cancel)
        Assert.Equal(2, seen.Count)
        Assert.StartsWith("出力先に" & FILE_SYOYO & "が既に存在します。", seen(1))
        Assert.Equal("old", IO.File.ReadAllText(existing))

        ' A folder in the way of the output file.
        Dim blocked As String = Directory.CreateDirectory(Path.Combine(Output, FILE_KISO)).FullName
        seen = Encrypt(DataFile(FILE_KISO), Output, DialogResult.OK, DialogResult.OK)
        Assert.Equal("出力ファイル（" & blocked & "）が作成できません。", seen(1))

        ' A full disk: the last block cannot be written when the output is closed.
        Dim full As String = Path.Combine(Output, FILE_HOUSYU)
        ' A link to /dev/full opens for writing, but every write to it fails as the device is
        ' full.
        Process.Start("ln", "-s /dev/full " & full).WaitForExit()
        Dim small As String = Path.Combine(Work, FILE_HOUSYU)
        IO.File.WriteAllText(small, "1,申請者1,1000")
        ' Three OKs are queued, so one more message comes between Q001 and the failure.
        seen = Encrypt(small, Output, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Assert.StartsWith("暗号化に失敗しました。", seen(2))
        ' The failed output, link included, must be gone after the run.
        Assert.False(IO.File.Exists(full))
    End Sub

End Class
