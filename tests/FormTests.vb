' One test a job of the window, each run through frmSplitMailW.Main as a user starts it.
' The Split tests need the cmd stand-in from stubs/ on PATH, as the README's test command sets it.
Public Class FormTests
    Implements IDisposable

    ' The space in its name checks that Split hands on each path whole.
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & " x")).FullName

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test removes its own temporary folder and
    ''' everything written there, including splitmail.log.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Writes an empty file and returns its full path, so a test can hand the window a file that
    ''' exists.
    ''' </summary>
    Private Function NewFile(name As String) As String
        Dim file = Path.Combine(folder, name)
        System.IO.File.WriteAllText(file, "")
        Return file
    End Function

    <Fact>
    Sub StartOpensTheWindowWithItsTitleAndIcon()
        RunMain(Sub(form)
                    Assert.Equal("SplitMail", form.Text)
                    Assert.NotNull(form.Icon)
                End Sub)
    End Sub

    <Fact>
    Sub FileBrowseButtonsFillTheirBoxes()
        Dim inputFile = NewFile("in.mbx")
        Dim appendFile = NewFile("append.txt")
        RunMain(Sub(form)
                    ' The answer is queued before the click because PerformClick opens a modal
                    ' dialog and returns only after this timer step closes it.
                    Later(Sub() ChooseFile(inputFile))
                    form.btnBrowseInputFile.PerformClick()
                    Later(Sub() ChooseFile(appendFile))
                    form.btnBrowseAppendFile.PerformClick()
                    Assert.Equal({inputFile, appendFile}, {form.txtInputFile.Text, form.txtAppendFile.Text})
                End Sub)
    End Sub

    <Fact>
    Sub OutputFolderBrowseFillsTheFolderAndCancelKeepsIt()
        RunMain(Sub(form)
                    Later(Sub() ChooseFolder(folder))
                    form.btnBrowseOutputFolder.PerformClick()
                    Assert.Equal(folder, form.txtOutputFolder.Text)

                    ' The second browse is cancelled, and the box must still hold the folder
                    ' chosen by the first.
                    Later(Sub() ClickButton(TopDialog(), "Cancel"))
                    form.btnBrowseOutputFolder.PerformClick()
                    Assert.Equal(folder, form.txtOutputFolder.Text)
                End Sub)
    End Sub

    <Fact>
    Sub SplitStartsSplitmailWithTheFields()
        ' Besides the folder's space, this name holds & and ^, which the cmd shell treats
        ' specially, so the log shows whether the path arrives unchanged.
        Dim inputFile = NewFile("in &^.mbx")
        Dim appendFile = NewFile("append.txt")
        Dim log = Path.Combine(folder, "splitmail.log")
        RunMain(Sub(form)
                    form.txtInputFile.Text = inputFile
                    form.txtOutputFolder.Text = folder
                    form.txtAppendFile.Text = appendFile
                    form.radARS.Checked = True
                    form.chkSiteList.Checked = True
                    form.txtStore.Text = "123"
                    form.btnSplit.PerformClick()
                End Sub)
        ' The log can be written after RunMain returns, so this polls up to 100 times at 100 ms
        ' (about 10 s) until the STORE line appears.
        For wait = 1 To 100
            If System.IO.File.Exists(log) AndAlso System.IO.File.ReadAllText(log).Contains("STORE") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The log must hold exactly these lines in this order, one per field.
        Assert.Equal({"INPUTFILE=" & inputFile, "MAILDIR=" & folder, "APPENDFILE=" & appendFile,
                      "FORMAT=ARS", "SITELIST=TRUE", "STORE=123"}, System.IO.File.ReadAllLines(log))
    End Sub

    ' Each bad field stops the split with its message and selects that field; Enter is Split.
    <Theory>
    <InlineData("input", "Invalid input file")>
    <InlineData("output", "Invalid output folder")>
    <InlineData("append", "Invalid append file")>
    <InlineData("00123", "Invalid store 00123")>
    <InlineData("-1", "Invalid store -1")>
    Sub SplitRefusesABadField(bad As String, message As String)
        Dim shown As String = Nothing
        RunMain(Sub(form)
                    ' Only the field named by bad gets a path that does not exist, and the other
                    ' fields get valid or empty values, so no other check can fail first.
                    form.txtInputFile.Text = If(bad = "input", Path.Combine(folder, "none.mbx"), NewFile("in.mbx"))
                    form.txtOutputFolder.Text = If(bad = "output", Path.Combine(folder, "none"), folder)
                    form.txtAppendFile.Text = If(bad = "append", Path.Combine(folder, "none.txt"), "")
                    ' IsNumeric is true only for "00123" and "-1", so the three path cases leave
                    ' the store box empty.
                    form.txtStore.Text = If(IsNumeric(bad), bad, "")
                    Dim field = If(bad = "input", form.txtInputFile, If(bad = "output", form.txtOutputFolder,
                                   If(bad = "append", form.txtAppendFile, form.txtStore)))
                    ' The message box blocks PressKey until it closes, so its text is read and it
                    ' is closed from a timer step.
                    Later(Sub()
                              shown = MessageText(TopDialog())
                              TopDialog().Close()
                          End Sub)
                    PressKey(form, Keys.Enter)
                    Assert.StartsWith(message, shown)
                    Assert.Same(field, form.ActiveControl)
                    ' The whole text of the bad field must be selected.
                    Assert.Equal(field.TextLength, field.SelectionLength)
                End Sub)
        ' This gives a split that started despite the error one second to write its log.
        Threading.Thread.Sleep(1000)
        Assert.False(System.IO.File.Exists(Path.Combine(folder, "splitmail.log")))
    End Sub

    <Fact>
    Sub EscEndsTheProgram()
        RunMain(Sub(form)
                    PressKey(form, Keys.Escape)
                    ' After Escape the form must already be disposed, with no window left open.
                    Assert.True(form.IsDisposed)
                    Assert.Empty(Application.OpenForms)
                End Sub)
    End Sub

End Class
