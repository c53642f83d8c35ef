' Runs the encryption form: its buttons let the user pick an input CSV file and an output folder,
' and the encrypt button validates both before asking for confirmation and calling Encrypt. Check
' fills the shared IInfo, OInfo and WInfo from the two text boxes. Messages go through the shared
' MSG object, whose Result each handler reads right after Show. Closing the form, by the exit
' button or otherwise, first asks for confirmation.
Imports Microsoft.WindowsAPICodePack.Dialogs

Public Class frmEncrypt

    Private Sub btnInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInput.Click

        Dim ofd As OpenFileDialog = New OpenFileDialog()
        ' The dialog starts at the current input only when PathCheck returns 2 for it, the same
        ' value Check requires of a valid input; otherwise it starts at the program's folder with
        ' no name.
        Dim Info As FileInfo = New FileInfo(txtInput.Text)

        If PathCheck(Info.Path) = 2 Then
            ofd.InitialDirectory = Info.Directry
            ofd.FileName = Info.Name
        Else
            ofd.InitialDirectory = System.Windows.Forms.Application.StartupPath
            ofd.FileName = ""
        End If

        ' Monoでは拡張子の大文字・小文字が区別されるため、両方を指定する
        ofd.Filter = "ＣＳＶ ファイル (*.csv)|*.csv;*.CSV"
        ofd.FilterIndex = 1
        ofd.CheckFileExists = True
        ofd.CheckPathExists = True

        If ofd.ShowDialog(Me) = DialogResult.OK Then
            txtInput.Text = ofd.FileName
        End If

        ofd.Dispose()

    End Sub

    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutput.Click

        Dim cfd As New CommonOpenFileDialog

        ' Only a PathCheck result of 1 reuses the typed output path as the start folder; 2 and 3
        ' are the values Check rejects for the output.
        If PathCheck(txtOutput.Text) = 1 Then
            cfd.InitialDirectory = txtOutput.Text
            cfd.DefaultFileName = ""
        Else
            cfd.InitialDirectory = System.Windows.Forms.Application.StartupPath
            cfd.DefaultFileName = ""
        End If

        ' Folder-picker mode makes FileName return the chosen folder rather than a file.
        cfd.IsFolderPicker = True

        'フォルダ選択ダイアログを表示する
        If cfd.ShowDialog() = CommonFileDialogResult.Ok Then
            '選択したフォルダパスを取得する
            txtOutput.Text = cfd.FileName
        End If

        cfd.Dispose()

    End Sub

    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click

        Dim blnFlg As Boolean = False

        ' Check shows its own error message when it fails, so nothing more is shown here.
        blnFlg = Check()

        ' 変換処理
        If blnFlg Then

            MSG.ID = "Q_001"
            MSG.Show()

            ' Q_001 is a Q message, so the box has OK and Cancel, and Encrypt runs only on OK.
            If MSG.Result = Windows.Forms.DialogResult.OK Then
                Encrypt()
            End If
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Closing goes through frmEncrypt_FormClosing, which can still cancel it.
        Me.Close()
    End Sub

    Private Sub frmEncrypt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        MSG.ID = "Q_003"
        MSG.Show()

        ' Cancel keeps the form open; OK lets the close go ahead.
        If MSG.Result = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' 入力ファイルと出力先を確認し、IInfo、OInfo、WInfoを設定する
    ''' </summary>
    Private Function Check() As Boolean

        If txtInput.Text.Length = 0 Then
            MSG.ID = "E_003"
        ElseIf txtOutput.Text.Length = 0 Then
            MSG.ID = "E_004"
        Else
            IInfo = New FileInfo(txtInput.Text)
            OInfo = New FileInfo(txtOutput.Text)

            ' Tests run in order and stop at the first failure, so only one message is shown:
            ' input empty, output empty, input not found, input name not allowed, output being a
            ' file, output missing.
            If PathCheck(IInfo.Path) <> 2 Then
                MSG.ID = "E_005"
            ElseIf Array.IndexOf(New String() {FILE_SYUTOKU, FILE_HOUSYU, FILE_KISO, FILE_SYOYO}, UCase(IInfo.Name)) < 0 Then
                MSG.ID = "E_006"
            Else
                Select Case PathCheck(OInfo.Path)
                    Case 2
                        MSG.ID = "E_007"
                    Case 3
                        MSG.ID = "E_008"
                    Case Else
                        ' WInfo is the output folder joined with the input's name, e.g. D:\out and
                        ' X.CSV give D:\out\X.CSV. It is set only on this success path, and the
                        ' early return skips the message below.
                        WInfo = New FileInfo(System.IO.Path.Combine(OInfo.Path, IInfo.Name))
                        Return True
                End Select
            End If
        End If

        ' Reached only after one of the branches above has set an error ID.
        MSG.Show()
        Return False

    End Function
End Class
