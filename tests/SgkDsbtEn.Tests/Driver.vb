Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's code on a thread of its own and answers its modal windows from a Windows
''' Forms timer, which ticks inside their loops: each queued step waits for its window in turn.
''' </summary>
Friend Class Driver

    ''' <summary>The texts of the message boxes answered, in order.</summary>
    Public ReadOnly Seen As New List(Of String)

    Private ReadOnly Steps As New Queue(Of Func(Of Form, Boolean))
    Private Failure As Exception

    Shared Sub New()
        ' Mono keeps HKEY_LOCAL_MACHINE under this folder: the tests' own, not the machine's.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
    End Sub

    ''' <summary>Writes KEY and IV where the installer leaves them; Nothing removes both.</summary>
    Public Shared Sub SetKeyIV(ByVal key As String, ByVal iv As String)
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\SgkDsbtEn", False)
        If key Is Nothing Then Return
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\SgkDsbtEn")
            k.SetValue("KEY", key)
            k.SetValue("IV", iv)
        End Using
    End Sub

    ''' <summary>Answers the next message box with result.</summary>
    Public Function Answer(ByVal result As DialogResult) As Driver
        Steps.Enqueue(Function(box)
                          If box.GetType().Name <> "MessageBoxForm" Then Return False
                          Seen.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                          box.DialogResult = result
                          Return True
                      End Function)
        Return Me
    End Function

    ''' <summary>Hands the next modal window that is no message box to act.</summary>
    Public Function Dialog(ByVal act As Action(Of Form)) As Driver
        Steps.Enqueue(Function(window)
                          If window.GetType().Name = "MessageBoxForm" Then Return False
                          ' Posted, since the timer does not tick again until this tick returns.
                          window.BeginInvoke(New MethodInvoker(Sub()
                                                                   Try
                                                                       act(window)
                                                                   Catch ex As Exception
                                                                       Failure = ex
                                                                   End Try
                                                               End Sub))
                          Return True
                      End Function)
        Return Me
    End Function

    Public Sub Run(ByVal act As Action)
        Dim thread As New Thread(Sub() RunHere(act))
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If Failure IsNot Nothing Then Throw New Exception("The program's code failed.", Failure)
        Assert.Empty(Steps)
    End Sub

    Private Sub RunHere(ByVal act As Action)
        Dim deadline As Date = Now.AddSeconds(20)
        Using timer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub() Tick(deadline)
            timer.Start()
            Try
                act()
            Catch ex As Exception
                Failure = ex
            End Try
        End Using
    End Sub

    Private Sub Tick(ByVal deadline As Date)
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
        If top Is Nothing Then Return
        Try
            If Steps.Count > 0 AndAlso Steps.Peek()(top) Then
                Steps.Dequeue()
                Return
            End If
        Catch ex As Exception
            Failure = ex
        End Try
        ' A failed step, or a window that no step answers in time, fails the run and is cancelled so that it ends.
        If Failure Is Nothing AndAlso Now > deadline Then Failure = New TimeoutException("Nothing answered the window " & top.Text)
        If Failure IsNot Nothing Then top.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>The first control of type T within parent whose text is text, or any where text is Nothing.</summary>
    Public Shared Function Find(Of T As Control)(ByVal parent As Control, Optional ByVal text As String = Nothing) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso (text Is Nothing OrElse child.Text = text) Then Return DirectCast(child, T)
            Dim found As T = Find(Of T)(child, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

End Class
