' Stand-in for a Mono defect seen here: My.Computer.FileSystem.DeleteFile(file, UIOption,
' RecycleOption) throws DirectoryNotFoundException on this Mono (its proxy deletes a directory
' instead), while the shared Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile works. My.Computer's
' FileSystem is shadowed by one that serves the calls the forms make and hands each to that class.
Namespace My
    Partial Friend Class MyComputer
        Private ReadOnly monoFileSystem As New MonoFileSystem

        Public Shadows ReadOnly Property FileSystem As MonoFileSystem
            Get
                Return monoFileSystem
            End Get
        End Property
    End Class

    Friend Class MonoFileSystem
        Public Sub DeleteFile(file As String, showUI As FileIO.UIOption, recycle As FileIO.RecycleOption)
            FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub

        Public Function GetFiles(directory As String, searchType As FileIO.SearchOption, ParamArray wildcards As String()) As ObjectModel.ReadOnlyCollection(Of String)
            Return FileIO.FileSystem.GetFiles(directory, searchType, wildcards)
        End Function

        Public Function GetFileInfo(file As String) As IO.FileInfo
            Return FileIO.FileSystem.GetFileInfo(file)
        End Function
    End Class
End Namespace
