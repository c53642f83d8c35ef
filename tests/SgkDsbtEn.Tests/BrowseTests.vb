Imports System.IO

''' <summary>
''' Unit:74: xUnit makes a new instance for each test and disposes it afterwards, so each test's
''' Work folder and every file in it are removed.
''' </summary>
Public Class BrowseTests
    Implements IDisposable

    ' Below the home folder, since Mono's folder picker opens at a folder only there.
    Private ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Path.GetRandomFileName())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Work, True)
    End Sub

    ''' <summary>Shows the main window with the box filled in, clicks browse and lets pick answer the dialog.</summary>
    Private Function Browse(ByVal box As Func(Of frmEncrypt, TextBox), ByVal button As Func(Of frmEncrypt, Button), ByVal typed As String, ByVal pick As Action(Of Form)) As String
        ' Filled inside the closure on Driver's thread; Run joins that thread before returning, so
        ' the value is set before it is returned.
        Dim result As String = Nothing
        Dim run As New Driver
        run.Dialog(pick).Run(Sub()
                                 MSG = New clsMessage
                                 Dim form As New frmEncrypt
                                 form.Show()
                                 box(form).Text = typed
                                 ' Clicking browse opens the picker modally, and the queued Dialog
                                 ' step answers it; PerformClick returns only once the picker has
                                 ' closed, so the next line reads what browse put in the box.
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
        Dim listed As New List(Of String)

        ' The box is given the full path of one file, and the picker is expected to open in that
        ' file's folder with its name shown.
        Dim chosen As String = Browse(Function(f) f.txtInput, Function(f) f.btnInput, Path.Combine(Work, FILE_SYUTOKU),
                                      Sub(dialog)
                                          shownName = Driver.Find(Of ComboBox)(dialog, FILE_SYUTOKU)?.Text
                                          Dim files As ListView = Driver.Find(Of ListView)(dialog)
                                          For Each item As ListViewItem In files.Items
                                              listed.Add(item.Text)
                                          Next
                                          ' Picking the other file makes the result differ from
                                          ' what was typed, so the box must have been refilled
                                          ' from the picker.
                                          files.Items.Cast(Of ListViewItem)().First(Function(item) item.Text = FILE_HOUSYU).Selected = True
                                          DirectCast(dialog.AcceptButton, Button).PerformClick()
                                      End Sub)

        Assert.Equal(FILE_SYUTOKU, shownName)
        ' Sorted, since the order in which the list shows files is not checked.
        Assert.Equal({FILE_HOUSYU, FILE_SYUTOKU}, listed.OrderBy(Function(name) name))
        Assert.Equal(Path.Combine(Work, FILE_HOUSYU), chosen)
    End Sub

    <Fact>
    Public Sub OutputBrowse_OpensAtTypedFolder_AndPutsChosenFolderInBox()
        ' Makes out with one child, sub; Parent gives out, which becomes the typed folder.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Work, "out", "sub")).Parent.FullName

        Dim chosen As String = Browse(Function(f) f.txtOutput, Function(f) f.btnOutput, folder,
                                      Sub(dialog)
                                          Dim tree As TreeView = Driver.Find(Of TreeView)(dialog)
                                          ' The tree opens with the typed folder selected;
                                          ' expanding it lists sub as its only child.
                                          tree.SelectedNode.Expand()
                                          tree.SelectedNode = tree.SelectedNode.Nodes(0)
                                          DirectCast(dialog.AcceptButton, Button).PerformClick()
                                      End Sub)

        Assert.Equal(Path.Combine(folder, "sub"), chosen)
    End Sub

End Class
