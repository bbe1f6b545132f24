' Stand-in for the members of System.Design's FolderNameEditor that DirBrowse uses: Mono's
' System.Design does not implement FolderBrowser.ShowDialog, so this one hands on to Windows
' Forms' FolderBrowserDialog. Built in place of System.Design where the OS is not Windows.
Namespace Global.System.Windows.Forms.Design

    Public Class FolderNameEditor

        Protected Enum FolderBrowserFolder
            MyComputer = Environment.SpecialFolder.MyComputer
        End Enum

        Protected NotInheritable Class FolderBrowser
            Public Property Description As String
            Public Property StartLocation As FolderBrowserFolder
            Public Property DirectoryPath As String

            Public Function ShowDialog() As DialogResult
                Using dlg As New FolderBrowserDialog
                    dlg.Description = Description
                    dlg.RootFolder = CType(StartLocation, Environment.SpecialFolder)
                    ShowDialog = dlg.ShowDialog()
                    DirectoryPath = dlg.SelectedPath
                End Using
            End Function
        End Class

    End Class

End Namespace
