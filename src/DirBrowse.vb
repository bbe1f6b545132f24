' Wraps the designer folder browser so that reading ShowDialog opens it and Path then returns the
' folder chosen.
Imports System.Windows.Forms.Design

Public Class DirBrowse
    Inherits FolderNameEditor

    Private fb As New FolderNameEditor.FolderBrowser
    Private rPath, dPath As String
    Private rDesc As String
    Private dr As DialogResult

    Public Property Description() As String
        Get
            Return rDesc
        End Get
        Set(ByVal Value As String)
            rDesc = Value
        End Set
    End Property

    ''' <summary>
    ''' Each read opens the dialog again, rooted at My Computer and showing the current Description.
    ''' </summary>
    Public ReadOnly Property ShowDialog() As DialogResult
        Get
            fb.Description = rDesc
            fb.StartLocation = FolderNameEditor.FolderBrowserFolder.MyComputer
            dr = fb.ShowDialog
            If (dr = DialogResult.OK) Then
                rPath = fb.DirectoryPath
            Else
                rPath = Nothing
            End If
            Return dr
        End Get
    End Property

    Public Property Path() As String
        Get
            ' Copies the last chosen folder into dPath, but the getter itself returns rPath.
            If Not (rPath Is Nothing) Then
                dPath = rPath
            End If
            Return rPath
        End Get
        Set(ByVal Value As String)
            dPath = Value
        End Set
    End Property

End Class
