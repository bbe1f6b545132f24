' Drives the program's window as a user would: each step runs from a Windows Forms timer inside
' the message loop that frmSplitMailW.Main starts, so modal dialogs can be answered by later steps.
Friend Module Ui

    Private failure As Exception

    ' Runs the step once the loop below is running; a failure is kept and thrown by RunMain.
    Sub Later(action As Action)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   timer.Dispose()
                                   Try
                                       action()
                                   Catch ex As Exception
                                       If failure Is Nothing Then failure = ex
                                   End Try
                               End Sub
        timer.Start()
    End Sub

    ' Starts the program through its Main, hands its window to the steps, then ends it. A dialog
    ' that stays open 20 s is closed and fails the test, so a broken step does not hang the run.
    Sub RunMain(steps As Action(Of frmSplitMailW))
        failure = Nothing
        Later(Sub()
                  Dim watchdog As New Timer With {.Interval = 20000}
                  AddHandler watchdog.Tick, Sub()
                                                If failure Is Nothing Then failure = New TimeoutException("a dialog stayed open")
                                                TopDialog().Close()
                                            End Sub
                  watchdog.Start()
                  Try
                      steps(CType(Application.OpenForms(0), frmSplitMailW))
                  Finally
                      watchdog.Dispose()
                      Application.Exit()
                  End Try
              End Sub)
        frmSplitMailW.Main()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' The window that is open on top of the program's own, such as a file dialog or a message box.
    Function TopDialog() As Form
        Return Application.OpenForms(Application.OpenForms.Count - 1)
    End Function

    Function Find(parent As Control, match As Func(Of Control, Boolean)) As Control
        If match(parent) Then Return parent
        For Each child As Control In parent.Controls
            Dim found = Find(child, match)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Sub ClickButton(dialog As Form, text As String)
        CType(Find(dialog, Function(c) TypeOf c Is Button AndAlso c.Text = text), Button).PerformClick()
    End Sub

    ' Types the path into the focused file name box of the open file dialog and presses Open.
    Sub ChooseFile(path As String)
        Dim dialog = TopDialog()
        Find(dialog, Function(c) c.Focused).Text = path
        ClickButton(dialog, "Open")
    End Sub

    ' Opens the folder dialog's tree down to the path, selects it and presses OK.
    Sub ChooseFolder(path As String)
        Dim dialog = TopDialog()
        Dim tree = CType(Find(dialog, Function(c) TypeOf c Is TreeView), TreeView)
        Dim node = tree.Nodes(0)
        Do Until CStr(node.Tag) = path
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode).First(Function(n) CStr(n.Tag) = path OrElse path.StartsWith(CStr(n.Tag).TrimEnd("/"c) & "/"))
        Loop
        tree.SelectedNode = node
        ClickButton(dialog, "OK")
    End Sub

    ' Text of the message box that is open, as Mono's MessageBox keeps it.
    Function MessageText(box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    Sub PressKey(form As Form, key As Keys)
        GetType(Form).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {key})
    End Sub

End Module
