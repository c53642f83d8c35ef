''' <summary>
''' Holds state shared across modules: the key and IV bytes, file-name constants, the input, output
''' and work file records, and the message object. FileInfo is a read-only value that splits a path
''' into name and directory, and PathCheck classifies a path as folder, file or unusable.
''' </summary>
Module modPublic
    'パブリックモジュール


    Public KEY() As Byte                '暗号キー
    Public IV() As Byte

    'ファイル名定数
    Public Const FILE_SYUTOKU As String = "SYUTOKU.CSV"
    Public Const FILE_HOUSYU As String = "HOUSYU.CSV"
    Public Const FILE_KISO As String = "KISO.CSV"
    Public Const FILE_SYOYO As String = "SYOYO.CSV"

    'ファイル情報
    Public IInfo As FileInfo            '入力ファイル
    Public OInfo As FileInfo            '出力ファイル
    Public WInfo As FileInfo            '作業ファイル

    'メッセージクラス
    Public MSG As clsMessage            'メッセージクラス

    'パス単位の型
    Structure FileInfo
        Private FileName As String      'ファイル名
        Private FileDirectry As String  'ディレクトリ
        Private FilePath As String      'パス

        ''' <summary>
        ''' A zero-length path leaves all three parts empty, while C:\data\KISO.CSV gives name
        ''' KISO.CSV and directory C:\data.
        ''' </summary>
        Public Sub New(ByVal Path As String)
            If Path.Length = 0 Then
                FileName = ""
                FileDirectry = ""
                FilePath = ""
            Else
                Try
                    FileName = System.IO.Path.GetFileName(Path)         'ファイル名取得
                    FileDirectry = System.IO.Path.GetDirectoryName(Path)   'ディレクトリ部分取得
                    FilePath = Path
                Catch ex As Exception
                    ' If the path cannot be split, Path still returns the original text while Name
                    ' and Directry are empty.
                    FileName = ""
                    FileDirectry = ""
                    FilePath = Path
                End Try
            End If
        End Sub

        '　Nameプロパティ
        ReadOnly Property Name() As String
            Get
                Return FileName
            End Get
        End Property

        '　Directryプロパティ
        ReadOnly Property Directry() As String
            Get
                Return FileDirectry
            End Get
        End Property

        '　Pathプロパティ
        ReadOnly Property Path() As String
            Get
                Return FilePath
            End Get
        End Property
    End Structure

    Public Function PathCheck(ByVal Path As String) As Integer
        'パスのチェック
        '   1:フォルダ
        '   2:ファイル
        '   3:異常なパス "\\"

        Dim ln As Integer

        Try
            ' VB strings do not escape backslashes, so this searches for a literal double
            ' backslash. One at index 0, as in a UNC path \\host\share, is allowed, while any
            ' later one, as in C:\a\\b, returns 3.
            ln = Path.IndexOf("\\")
            While ln >= 0
                If ln > 0 Then
                    Return 3
                End If
                ln = Path.IndexOf("\\", ln + 2)
            End While

            If (GetAttr(Path) And FileAttribute.Directory) = FileAttribute.Directory Then
                Return 1
            Else
                Return 2
            End If
        Catch
            ' GetAttr throws for a path that does not exist, so a missing file or folder is also
            ' reported as 3.
            Return 3
        End Try

    End Function

End Module
