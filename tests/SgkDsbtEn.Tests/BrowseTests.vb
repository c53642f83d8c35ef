Imports System.IO

Public Class BrowseTests
    Implements IDisposable

    Private ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>Shows the main window with the box filled in, clicks browse and lets pick answer the dialog.</summary>
    Private Function Browse(ByVal box As Func(Of frmEncrypt, TextBox), ByVal button As Func(Of frmEncrypt, Button), ByVal typed As String, ByVal pick As Action(Of Form)) As String
        Dim result As String = Nothing
        Dim run As New Driver
        run.Dialog(pick).Run(Sub()
                                 MSG = New clsMessage
                                 Dim form As New frmEncrypt
                                 form.Show()
                                 box(form).Text = typed
                                 button(form).PerformClick()
                                 result = box(form).Text
                                 form.Hide()
                                 form.Dispose()
                             End Sub)
        Return result
    End Function

    <Fact>
    Public Sub InputBrowse_OpensInTypedFilesFolder_AndPutsChosenFileInBox()
        File.WriteAllText(Path.Combine(Work, FILE_SYUTOKU), "1")
        File.WriteAllText(Path.Combine(Work, FILE_HOUSYU), "2")
        Dim shownName As String = Nothing

        Dim chosen As String = Browse(Function(f) f.txtInput, Function(f) f.btnInput, Path.Combine(Work, FILE_SYUTOKU),
                                      Sub(dialog)
                                          ' A bare name is looked up in the folder that the dialog shows.
                                          Dim name As ComboBox = Driver.Find(Of ComboBox)(dialog, FILE_SYUTOKU)
                                          shownName = name.Text
                                          name.Text = FILE_HOUSYU
                                          DirectCast(dialog.AcceptButton, Button).PerformClick()
                                      End Sub)

        Assert.Equal(FILE_SYUTOKU, shownName)
        Assert.Equal(Path.Combine(Work, FILE_HOUSYU), chosen)
    End Sub

    <Fact>
    Public Sub OutputBrowse_OpensAtTypedFolder_AndPutsChosenFolderInBox()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Work, "out", "sub")).Parent.FullName

        Dim chosen As String = Browse(Function(f) f.txtOutput, Function(f) f.btnOutput, folder,
                                      Sub(dialog)
                                          Dim tree As TreeView = Driver.Find(Of TreeView)(dialog)
                                          For Each c As Control In dialog.Controls : Console.WriteLine("ctl " & c.GetType().FullName & " " & c.Text) : Next
                                          Console.WriteLine("tree " & (tree Is Nothing) & " " & (tree.SelectedNode Is Nothing) & " " & (dialog.AcceptButton Is Nothing))
                                          Console.WriteLine("sel " & tree.SelectedNode.Text & " " & tree.SelectedNode.FullPath)
                                          tree.SelectedNode.Expand()
                                          tree.SelectedNode = tree.SelectedNode.Nodes(0)
                                          DirectCast(dialog.AcceptButton, Button).PerformClick()
                                      End Sub)

        Assert.Equal(Path.Combine(folder, "sub"), chosen)
    End Sub

End Class
