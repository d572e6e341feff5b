' Stand-in for one member of Visual Basic's runtime that fails under Mono:
' My.Computer.FileSystem.CopyFile with UIOption.AllDialogs, which there looks for a directory and
' copies nothing. copyFileForm uses it to have the Windows shell ask before a file is replaced; here
' a message box asks that question and the copy hands on to the runtime. FileExists hands on as it
' is. Compiled into the program only when not building on Windows.
Imports Microsoft.VisualBasic.FileIO

Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem() As FileSystemStandIn
            Get
                Return New FileSystemStandIn
            End Get
        End Property
    End Class

    Friend Class FileSystemStandIn
        Public Function FileExists(ByVal file As String) As Boolean
            Return FileIO.FileSystem.FileExists(file)
        End Function

        Public Sub CopyFile(ByVal sourceFileName As String, ByVal destinationFileName As String, ByVal showUI As UIOption, ByVal onUserCancel As UICancelOption)
            If FileExists(destinationFileName) AndAlso MsgBox("Replace the file " & destinationFileName & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                If onUserCancel = UICancelOption.ThrowException Then Throw New OperationCanceledException()
                Exit Sub
            End If
            FileIO.FileSystem.CopyFile(sourceFileName, destinationFileName, True)
        End Sub
    End Class
End Namespace
