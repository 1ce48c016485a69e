Imports System.Reflection

''' <summary>
''' Drives the program's forms as a user does. Message boxes and dialogs are modal, so a timer
''' answers them from inside their own message loop.
''' </summary>
Friend Module Ui
    Friend ReadOnly Card As String = Environment.GetEnvironmentVariable("CAMERA_CARD")
    Friend Const SettingsKey = "Software\Seltara\Digital Camera File Copy"

    Friend Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Friend Function Settings() As RegistryKey
        Return Registry.CurrentUser.CreateSubKey(SettingsKey)
    End Function

    ''' <summary>
    ''' Empties the card and saves the default settings, with the two locations in a new folder,
    ''' which is returned.
    ''' </summary>
    Friend Function Reset() As String
        Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
        Using options As New dlgOptions
            options.SetDefaults(False)
            options.WriteToRegistry()
        End Using
        Dim target As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Settings().SetValue("VideoLocation", target & "/Videos")
        Settings().SetValue("PictureLocation", target & "/Pictures")
        For Each folder As String In Directory.GetDirectories(Card)
            Directory.Delete(folder, True)
        Next
        For Each name As String In Directory.GetFiles(Card)
            File.Delete(name)
        Next
        Return target
    End Function

    ''' <summary>Writes each file onto the card, its path as its content.</summary>
    Friend Sub OnCard(ByVal ParamArray names() As String)
        For Each name As String In names
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Card, name)))
            File.WriteAllText(Path.Combine(Card, name), name)
        Next
    End Sub

    ''' <summary>The names of the files in a folder, sorted; none where it is missing.</summary>
    Friend Function Names(ByVal folder As String) As String()
        If Not Directory.Exists(folder) Then Return New String() {}
        Dim found As String() = Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).ToArray()
        Array.Sort(found, StringComparer.Ordinal)
        Return found
    End Function

    ''' <summary>Pumps messages until the condition holds, failing after ten seconds.</summary>
    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As DateTime = DateTime.Now.AddSeconds(10)
        Do Until condition()
            Assert.True(DateTime.Now < deadline, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Shows frmMain as My.Application does and waits until it is activated.</summary>
    Friend Function ShowMain() As frmMain
        Dim main As New frmMain
        main.Show()
        WaitFor(Function() Form.ActiveForm Is main)
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' Activates another window and then frmMain again, as a user switching back to it does. Under
    ''' Mono, closing a modal dialog does not activate its owner again.
    ''' </summary>
    Friend Sub SwitchBackTo(ByVal main As frmMain)
        Dim deactivated, activated As Boolean
        AddHandler main.Deactivate, Sub() deactivated = True
        AddHandler main.Activated, Sub() activated = deactivated
        Using other As New Form
            other.Show()
            WaitFor(Function() deactivated)
        End Using
        main.Activate()
        WaitFor(Function() activated)
    End Sub

    ''' <summary>Runs action and hands each modal form that opens meanwhile to respond, once.</summary>
    Friend Sub Respond(ByVal action As Action, ByVal respond As Action(Of Form))
        Dim seen As New List(Of Form)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each open As Form In Application.OpenForms
                                           If open.Modal AndAlso open.Visible AndAlso Not seen.Contains(open) Then
                                               seen.Add(open)
                                               open.BeginInvoke(respond, open)
                                               Exit For
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        ' Left to the finalizer, a closed dialog would reach its disposed owner from another thread.
        For Each closed As Form In seen
            closed.Dispose()
        Next
    End Sub

    ''' <summary>Sets a message box's answer and returns its text.</summary>
    Friend Function Reply(ByVal box As Form, ByVal answer As DialogResult) As String
        Reply = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
        box.DialogResult = answer
    End Function

    ''' <summary>Runs action, answering its message boxes in turn (OK past the answers given); returns their texts.</summary>
    Friend Function Answer(ByVal action As Action, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim queue As New Queue(Of DialogResult)(answers)
        Respond(action, Sub(box) texts.Add(Reply(box, If(queue.Count > 0, queue.Dequeue(), DialogResult.OK))))
        Return texts
    End Function

    ''' <summary>Selects the card, sets the erase box and clicks Copy Files; returns the messages shown.</summary>
    Friend Function CopyFromCard(ByVal main As frmMain, ByVal eraseCard As Boolean, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Find(Of CheckBox)(main, "cbFormat").Checked = eraseCard
        Find(Of ListView)(main, "lvDiskList").Items(Card).Selected = True
        Return Answer(Sub() Find(Of Button)(main, "btnCopyFiles").PerformClick(), answers)
    End Function
End Module
