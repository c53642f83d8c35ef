''' <summary>
''' Shows a message box whose text, caption, buttons and icon all follow from a message ID set
''' through ID, then keeps the button the user pressed in Result. Show gets the text from getMsg and
''' picks the box style from the ID's first letter, so callers set ID, call Show, then read Result.
''' Some texts read IInfo, OInfo or WInfo, so these must be set before those IDs are shown.
''' </summary>
Public Class clsMessage

    ''' <summary>
    ''' Written only through ID; an empty value falls into the Case Else branches of both Show and
    ''' getMsg, giving the system-error style and the fallback text.
    ''' </summary>
    Private MsgId As String = ""

    ''' <summary>
    ''' Holds the result of the latest Show call only; it is None before any Show, and each new Show
    ''' replaces it.
    ''' </summary>
    Private MsgResult As DialogResult = Windows.Forms.DialogResult.None

    Public WriteOnly Property ID() As String
        Set(ByVal value As String)
            MsgId = value
        End Set
    End Property

    Public ReadOnly Property Result() As DialogResult
        Get
            Return MsgResult
        End Get
    End Property

    Public Sub Show()
        Dim MsgText As String
        Dim MsgCaption As String
        Dim MsgBtn As MessageBoxButtons
        Dim MsgIcon As MessageBoxIcon

        MsgText = getMsg()

        Select Case Left(MsgId, 1)
            Case "I"
                MsgCaption = "情報"
                MsgBtn = MessageBoxButtons.OK
                MsgIcon = MessageBoxIcon.Information
            Case "Q"
                MsgCaption = "確認"
                MsgBtn = MessageBoxButtons.OKCancel
                MsgIcon = MessageBoxIcon.Question
            Case "E"
                MsgCaption = "警告"
                MsgBtn = MessageBoxButtons.OK
                MsgIcon = MessageBoxIcon.Exclamation
            Case Else
                MsgCaption = "システムエラー"
                MsgBtn = MessageBoxButtons.OK
                MsgIcon = MessageBoxIcon.Stop
        End Select

        ' MessageBox.Show blocks until the user closes the box, and its return value is the only
        ' thing kept.
        MsgResult = MessageBox.Show(MsgText, MsgCaption, MsgBtn, MsgIcon)

    End Sub

    ''' <summary>
    ''' Matches the whole ID exactly, so a known prefix with an unlisted number, such as I_002,
    ''' still gets the information style from Show but the fallback text here.
    ''' </summary>
    Private Function getMsg() As String
        Dim WorkStr As String

        Select Case MsgId
            Case "I_001"
                WorkStr = "暗号化が終了しました。"
            Case "Q_001"
                WorkStr = "入力ファイルは電子媒体作成ツールでチェック済みですか？" & System.Environment.NewLine & _
                          "※未実施の場合はチェック実施後に暗号化を行ってください。"
            Case "Q_002"
                ' WInfo must be set before this ID is shown, since its Name is read when the text
                ' is built.
                WorkStr = "出力先に" & WInfo.Name & "が既に存在します。" & System.Environment.NewLine & _
                          "上書きしてもよろしいですか？"
            Case "Q_003"
                WorkStr = "アプリケーションを終了します。" & System.Environment.NewLine & _
                          "よろしいですか？"
            Case "E_001"
                WorkStr = "電子媒体暗号化ツールは既に起動しています。"
            Case "E_002"
                WorkStr = "動作環境が不正なため、起動できません。"
            Case "E_003"
                WorkStr = "入力ファイルを指定してください。"
            Case "E_004"
                WorkStr = "出力先を指定してください。"
            Case "E_005"
                ' IInfo must already hold the input path, because its Path is read here.
                WorkStr = "入力ファイル（" & IInfo.Path & "）が存在しません。"
            Case "E_006"
                WorkStr = "入力ファイルには電子申請データを指定してください。"
            Case "E_007"
                WorkStr = "出力先にファイルが指定されています。" & System.Environment.NewLine & _
                          "フォルダ（ドライブ）のみ指定可能です。"
            Case "E_008"
                WorkStr = "出力先（" & OInfo.Path & "）が存在しません。"
            Case "E_009"
                WorkStr = "出力ファイル（" & WInfo.Path & "）が作成できません。"
            Case "E_010"
                WorkStr = "入力ファイル(" & IInfo.Path & ")にアクセスできません。"
            Case "E_011"
                WorkStr = "暗号化に失敗しました。" & Environment.NewLine & "出力先の状態および電子申請データを確認してください。"
            Case Else
                WorkStr = "メッセージIDが存在しません。条件を追加してください。"
        End Select

        Return WorkStr

    End Function

End Class
