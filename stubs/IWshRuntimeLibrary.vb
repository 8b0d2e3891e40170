' Stand-in for Windows Script Host's FileSystemObject (IWshRuntimeLibrary), compiled into App:
' only the members that the program calls, doing the work with System.IO.
Imports System.IO

Namespace IWshRuntimeLibrary

    Public Class FileSystemObject
        Public Function GetFolder(ByVal path As String) As Folder
            Return New Folder With {.Path = path}
        End Function

        Public Function GetFile(ByVal path As String) As File
            Return New File(path)
        End Function

        ''' <summary>
        ''' The drive mounted at name; ShareName is where it is mounted from (/proc/mounts).
        ''' </summary>
        Public Function GetDrive(ByVal name As String) As IDrive
            Dim d As New Drive
            For Each l As String In IO.File.ReadAllLines("/proc/mounts")
                Dim f() As String = l.Split(" "c)
                If f(1).Replace("\040", " ").TrimEnd("/"c) = name.TrimEnd("/"c, "\"c) Then d.ShareName = f(0).Replace("\040", " ")
            Next
            Return d
        End Function
    End Class

    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

    Public Interface IDrive
        ReadOnly Property ShareName As String
    End Interface

    Public Class Drive
        Implements IDrive
        Public Property ShareName As String = String.Empty Implements IDrive.ShareName
    End Class

    Public Class Folder
        Public Property Path As String

        ''' <summary>
        ''' Bytes of every file in the folder and its subfolders.
        ''' </summary>
        Public ReadOnly Property Size As Long
            Get
                Dim total As Long = 0
                For Each f As FileInfo In New DirectoryInfo(Path).EnumerateFiles("*", SearchOption.AllDirectories)
                    total += f.Length
                Next
                Return total
            End Get
        End Property
    End Class

    Public Class File
        Private _fi As FileInfo

        Public Sub New(ByVal path As String)
            _fi = New FileInfo(path)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _fi.Name
            End Get
        End Property

        ''' <summary>
        ''' The type as Windows names an unregistered one, e.g. "MP3 File".
        ''' </summary>
        Public ReadOnly Property Type As String
            Get
                Return (_fi.Extension.TrimStart("."c).ToUpper & " File").Trim
            End Get
        End Property

        Public ReadOnly Property DateCreated As Date
            Get
                Return _fi.CreationTime
            End Get
        End Property

        Public ReadOnly Property DateLastModified As Date
            Get
                Return _fi.LastWriteTime
            End Get
        End Property

        Public ReadOnly Property ParentFolder As Folder
            Get
                Return New Folder With {.Path = _fi.DirectoryName}
            End Get
        End Property
    End Class

End Namespace
