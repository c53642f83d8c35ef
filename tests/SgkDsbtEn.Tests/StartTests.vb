''' <summary>
''' Starts the program through modApplicationControl.Main, or a bare frmEncrypt, on Driver's thread,
''' and checks from the message texts Driver records three things: start-up refuses a missing or
''' malformed KEY/IV, the main window opens when both are valid, and the exit button asks before
''' closing.
''' </summary>
Public Class StartTests

    Private Const KeyHex As String = "00-11-22-33-44-55-66-77-88-99-AA-BB-CC-DD-EE-FF"

    <Fact>
    Public Sub Start_WithoutValidKeyAndIV_ShowsE002AndOpensNoWindow()
        ' The first case leaves the registry key absent; the second has a valid KEY but an IV with
        ' a non-hex digit.
        For Each value As String() In {New String() {Nothing, Nothing}, New String() {KeyHex, "0G-01"}}
            Driver.SetKeyIV(value(0), value(1))
            Dim run As New Driver
            ' Only one message is queued, so a main window opening after it would go unanswered
            ' and fail the run by timeout.
            run.Answer(DialogResult.OK).Run(AddressOf modApplicationControl.Main)

            Assert.Equal({"動作環境が不正なため、起動できません。"}, run.Seen)
        Next
    End Sub

    <Fact>
    Public Sub Start_WithKeyAndIV_OpensMainWindowAfterSplash()
        Driver.SetKeyIV(KeyHex, KeyHex)
        Dim title As String = Nothing
        Dim run As New Driver
        run.Dialog(Sub(window)
                       title = window.Text
                       window.Close()
                   End Sub).Answer(DialogResult.OK).Run(AddressOf modApplicationControl.Main)

        Assert.Equal("電子媒体暗号化ツール", title)
        ' KeyHex holds 16 hex pairs, so both read back as 16 bytes.
        Assert.Equal(16, KEY.Length)
        Assert.Equal(16, IV.Length)
    End Sub

    <Fact>
    Public Sub Exit_AsksQ003_CancelKeepsWindowOpenAndOKClosesIt()
        Dim closed As Boolean = False
        Dim stillOpen As Boolean = False
        Dim run As New Driver
        run.Answer(DialogResult.Cancel).Dialog(Sub(window)
                                                   stillOpen = window.Visible
                                                   DirectCast(window, frmEncrypt).btnExit.PerformClick()
                                               End Sub).Answer(DialogResult.OK)
        run.Run(Sub()
                    MSG = New clsMessage
                    Dim form As New frmEncrypt
                    AddHandler form.FormClosed, Sub() closed = True
                    AddHandler form.Shown, Sub() form.btnExit.PerformClick()
                    form.ShowDialog()
                End Sub)

        Assert.True(stillOpen)
        Assert.True(closed)
        Assert.Equal(2, run.Seen.Count)
        Assert.All(run.Seen, Sub(text) Assert.StartsWith("アプリケーションを終了します。", text))
    End Sub

End Class
