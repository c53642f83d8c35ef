''' <summary>
''' Entry point that refuses to run a second instance and loads the cipher key and IV from the
''' registry. It then shows the splash and the main form modally, reports problems through the
''' shared message object, and exits once the main form closes.
''' </summary>
Module modApplicationControl
    'アプリケーションコントロールモジュール

    Sub Main()
        '　フォームの変数宣言
        Dim frmStart As New frmSplash
        Dim frmMain As New frmEncrypt

        MSG = New clsMessage


        '　２重起動防止
        If System.Diagnostics.Process.GetProcessesByName _
           (System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            ' More than one process with this process name means another copy is already running.
            MSG.ID = "E_001"
            MSG.Show()
        Else
            ' KEY,IVを取得
            Call getKEY()
            Call getIV()

            ' Or evaluates both sides, and either value failing to load blocks startup.
            If KEY Is Nothing Or IV Is Nothing Then
                MSG.ID = "E_002"
                MSG.Show()
            Else
                ' スプラッシュ画面を開く
                frmStart.Show()
                ' Close returns only after the splash's closing handler has waited three seconds.
                frmStart.Close()
                ' メイン画面を開く
                frmMain.ShowDialog()
            End If
        End If

        '　フォームの解放
        frmMain = Nothing
        frmStart = Nothing
        ' クラスの開放
        MSG = Nothing

        Call System.Windows.Forms.Application.Exit()

    End Sub

End Module
