Imports System.ComponentModel

Public Class frmSplitMailW

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AcceptButton = btnSplit
        CancelButton = btnExit
    End Sub

    ''' <summary>
    ''' The open-file dialogs need a single-threaded apartment.
    ''' </summary>
    <STAThread()> Shared Sub Main()
        Application.Run(New frmSplitMailW())
    End Sub 'Main

    Private Sub btnBrowseInputFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseInputFile.Click
        ofdInputFile.ShowDialog()
    End Sub 'btnBrowseInputFile_Click'

    Private Sub ofdInputFile_FileOk(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ofdInputFile.FileOk
        txtInputFile.Text = ofdInputFile.FileName
    End Sub

    Private Sub btnBrowseAppendFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseAppendFile.Click
        ofdAppendFile.ShowDialog()
    End Sub 'btnBrowseAppendFile_Click'

    Private Sub ofdAppendFile_FileOk(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ofdAppendFile.FileOk
        txtAppendFile.Text = ofdAppendFile.FileName
    End Sub

    Private Sub btnBrowseOutputFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseOutputFolder.Click
        Dim frmBrowse As New DirBrowse
        Dim dlgrslt As DialogResult

        dlgrslt = frmBrowse.ShowDialog

        ' A blank path leaves the current folder text untouched.
        If frmBrowse.Path > "" Then
            txtOutputFolder.Text = frmBrowse.Path
        End If
    End Sub

    Private Function EscapeForCmd(ByVal strValue As String) As String
        ' Carets are doubled first so the carets added below for & | < > are not doubled again.
        ' For example, "a&b" becomes "a^&b".
        Dim strResult As String = strValue.Replace("^", "^^")
        For Each strChar As String In New String() {"&", "|", "<", ">"}
            strResult = strResult.Replace(strChar, "^" & strChar)
        Next
        Return strResult
    End Function

    Private Sub btnSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplit.Click
        Dim strExec As String
        Dim strInputFile As String
        Dim strOutputFolder As String
        Dim strAppendFile As String
        Dim strStore As String

        ' /k keeps the console open after splitmail exits, so its output stays visible. cmd /k drops
        ' the outer pair of quotes, which Shell's call below closes. Each KEY=value goes in ^" quotes,
        ' which cmd passes on without ending the caret escapes, so a path with spaces stays one argument.
        strExec = "cmd /k """"" & Application.StartupPath & "\splitmail.exe"" "

        strInputFile = Trim(txtInputFile.Text)

        ' Each check stops at the first bad field and selects it, so nothing is launched with
        ' partial arguments.
        If System.IO.File.Exists(strInputFile) Then
            strExec = strExec & "^""INPUTFILE=" & EscapeForCmd(strInputFile) & "^"" "
        Else
            MsgBox("Invalid input file " & strInputFile, MsgBoxStyle.OKOnly, "Error")
            With txtInputFile
                .Select()
                .SelectAll()
            End With
            Exit Sub
        End If

        strOutputFolder = Trim(txtOutputFolder.Text)

        If System.IO.Directory.Exists(strOutputFolder) Then
            ' A trailing backslash, as in D:\, is doubled so that it doesn't escape the closing quote.
            strExec = strExec & "^""MAILDIR=" & EscapeForCmd(strOutputFolder) & If(strOutputFolder.EndsWith("\"), "\", "") & "^"" "
        Else
            MsgBox("Invalid output folder " & strOutputFolder, MsgBoxStyle.OKOnly, "Error")
            With txtOutputFolder
                .Select()
                .SelectAll()
            End With
            Exit Sub
        End If

        strAppendFile = Trim(txtAppendFile.Text)

        ' A blank append file is allowed and leaves out APPENDFILE.
        If strAppendFile > "" Then
            If System.IO.File.Exists(strAppendFile) Then
                strExec = strExec & "^""APPENDFILE=" & EscapeForCmd(strAppendFile) & "^"" "
            Else
                MsgBox("Invalid append file " & strAppendFile, MsgBoxStyle.OKOnly, "Error")
                With txtAppendFile
                    .Select()
                    .SelectAll()
                End With
                Exit Sub
            End If
        End If

        ' Any choice other than Trovato sends ARS.
        If radTrovato.Checked = True Then
            strExec = strExec & "FORMAT=TROVATO "
        Else
            strExec = strExec & "FORMAT=ARS "
        End If

        ' Change to output to Site list will output
        ' a file name SiteList.html.

        If chkSiteList.Checked = True Then
            strExec = strExec & "SITELIST=TRUE "
        End If

        strStore = Trim(txtStore.Text)

        If strStore > "" Then
            ' Str puts a leading space before non-negative numbers, hence the Trim. The round trip
            ' rejects any text that doesn't reprint as itself: "123" passes, while "00123" and
            ' "1.5" fail. Len under 6 matches the box's MaxLength of 5.
            If Len(strStore) < 6 And IsNumeric(strStore) AndAlso CInt(strStore) > -1 AndAlso Trim(Str(CInt(strStore))) = strStore Then
                ' Good to go
                strExec = strExec & "STORE=" & strStore
            Else
                ' error
                ' invalid store number
                MsgBox("Invalid store " & strStore, MsgBoxStyle.OKOnly, "Error")
                txtStore.Select()
                txtStore.SelectAll()
                Exit Sub
            End If
        End If

        ' Shell starts the console and returns at once without waiting for the split to finish.
        Shell(strExec & """", AppWinStyle.NormalFocus)

    End Sub 'btnSplit_Click'

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Application.Exit()
    End Sub 'btnExit_Click

End Class 'frmSplitMailW
