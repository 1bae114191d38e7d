Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports XBuMPed

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test as a user runs the program: the real Form1 on a UI thread of its own, in a new
''' temporary working folder, its dialogs answered as a user would answer them.
''' </summary>
Friend Module Ui

    ''' <summary>
    ''' Runs body on an STA thread in a new temporary working folder, which it returns.
    ''' </summary>
    Function OnUiThread(ByVal body As Action(Of String)) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "xbumped-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         Environment.CurrentDirectory = folder
                                         ' Today's once-a-day update check counts as done.
                                         SaveSetting("XBMPed", "Settings", "lastupdate", Format(Now, "d"))
                                         body(folder)
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Assert.True(thread.Join(TimeSpan.FromMinutes(2)), "the form stopped answering")
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        Return folder
    End Function

    ''' <summary>
    ''' Form1 shown as Main shows it, handed to body, then closed. Returns the working folder.
    ''' </summary>
    Function WithForm(ByVal body As Action(Of Form1)) As String
        Return OnUiThread(Sub(folder)
                              Dim form As New Form1
                              form.Show()
                              Application.DoEvents()
                              Try
                                  body(form)
                              Finally
                                  form.Close()
                              End Try
                          End Sub)
    End Function

    ''' <summary>
    ''' Does action, answering the dialogs that it opens, in turn, with answers. Returns the text of
    ''' each dialog answered (a message box's message, else the caption). A dialog left without an
    ''' answer is closed and fails the test, and so does an answer left without a dialog.
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim texts As New List(Of String)
        Dim answered As Form = Nothing
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   If answered IsNot Nothing AndAlso Not answered.Visible Then answered = Nothing
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f IsNot answered)
                                   If dialog Is Nothing Then Return
                                   answered = dialog
                                   texts.Add(DialogText(dialog))
                                   Dim answer As Action(Of Form) = If(pending.Count > 0, pending.Dequeue(), Sub(f) f.Close())
                                   dialog.BeginInvoke(Sub() answer(dialog))
                               End Sub
        timer.Start()
        Try
            action()
            Dim deadline As Date = Now.AddSeconds(5)
            While pending.Count > 0 AndAlso Now < deadline
                Application.DoEvents()
                Thread.Sleep(20)
            End While
        Finally
            timer.Stop()
        End Try
        Assert.True(pending.Count = 0, "no dialog came for " & pending.Count & " answer(s); dialogs seen: " & String.Join(" | ", texts))
        Assert.True(texts.Count = answers.Length, "unanswered dialog: " & String.Join(" | ", texts))
        Return texts
    End Function

    Function DialogText(ByVal dialog As Form) As String
        Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog)))
    End Function

    Function Controls(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) If(TypeOf c Is T, {CType(c, T)}, {}).Concat(Controls(Of T)(c)))
    End Function

    ''' <summary>Clicks the dialog's button of that caption.</summary>
    Function Press(ByVal caption As String) As Action(Of Form)
        Return Sub(dialog) Controls(Of Button)(dialog).First(Function(b) b.Text.Replace("&", "") = caption).PerformClick()
    End Function

    ''' <summary>Types text into the dialog's first text box, then clicks OK.</summary>
    Function Type(ByVal text As String) As Action(Of Form)
        Return Sub(dialog)
                   Controls(Of TextBox)(dialog).First().Text = text
                   Press("OK")(dialog)
               End Sub
    End Function

    ''' <summary>Types a file's path into a file dialog, then clicks its Open or Save button.</summary>
    Function FileName(ByVal fullPath As String, ByVal button As String) As Action(Of Form)
        Return Sub(dialog)
                   Controls(Of ComboBox)(dialog).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fullPath
                   Press(button)(dialog)
               End Sub
    End Function

    ''' <summary>Opens a folder dialog's tree down to folder from "My Computer", picks it and clicks OK.</summary>
    Function PickFolder(ByVal folder As String) As Action(Of Form)
        Return Sub(dialog)
                   Dim tree As TreeView = Controls(Of TreeView)(dialog).First()
                   Dim node As TreeNode = tree.Nodes(0).Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = "My Computer")
                   node.Expand()
                   node = node.Nodes.Cast(Of TreeNode)().First(Function(n) CStr(n.Tag) = "/")
                   For Each part As String In folder.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                       node.Expand()
                       node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
                   Next
                   tree.SelectedNode = node
                   Press("OK")(dialog)
               End Sub
    End Function

    ''' <summary>
    ''' Raises a control's event as a user's click or key would, through its protected On method.
    ''' </summary>
    Sub Raise(ByVal target As Control, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    Sub ClickToolbar(ByVal form As Form1, ByVal button As ToolBarButton)
        Raise(form.tbRemote, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

End Module
