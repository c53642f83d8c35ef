' Stand-in for Microsoft.WindowsAPICodePack.Dialogs.CommonOpenFileDialog, whose real one drives the
' Windows shell's COM dialog. Only the members that frmEncrypt calls, in folder-picker mode, handed
' on to Windows Forms' FolderBrowserDialog.
Imports System.Windows.Forms

Namespace Microsoft.WindowsAPICodePack.Dialogs

    Public Enum CommonFileDialogResult
        Ok = 1
        Cancel = 2
    End Enum

    Public Class CommonOpenFileDialog
        Implements IDisposable

        Private ReadOnly Browser As New FolderBrowserDialog

        Public Property InitialDirectory As String
        Public Property DefaultFileName As String
        Public Property IsFolderPicker As Boolean

        ''' <summary>The folder chosen in the picker.</summary>
        Public ReadOnly Property FileName As String
            Get
                Return Browser.SelectedPath
            End Get
        End Property

        Public Function ShowDialog() As CommonFileDialogResult
            Browser.SelectedPath = InitialDirectory
            If Browser.ShowDialog() = DialogResult.OK Then Return CommonFileDialogResult.Ok
            Return CommonFileDialogResult.Cancel
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Browser.Dispose()
        End Sub

    End Class

End Namespace
