Imports Ixnonor
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes
Namespace Global.IxnonorApp.IFilter
    ''' <summary>
    ''' Reads the text of a formatted file through the IFilter registered for its extension. With no
    ''' filter registered (always so outside Windows), or any failure, it gives no text and raises no error.
    ''' </summary>
    Public Class FReader
        Inherits IO.TextReader
        ''' <summary>
        ''' The export is called through this delegate, so the class factory comes straight from the
        ''' DLL that getDllName names.
        ''' </summary>
        Private Delegate Function DllGetClassObject(ByRef rclsid As Guid, ByRef riid As Guid, <MarshalAs(UnmanagedType.IUnknown)> ByRef ppv As Object) As Integer
        <DllImport("kernel32.dll", CharSet:=CharSet.Unicode)> Private Shared Function LoadLibrary(ByVal lpFileName As String) As IntPtr
        End Function
        <DllImport("kernel32.dll", CharSet:=CharSet.Ansi)> Private Shared Function GetProcAddress(ByVal hModule As IntPtr, ByVal procName As String) As IntPtr
        End Function
        <DllImport("kernel32.dll")> Private Shared Function FreeLibrary(ByVal hModule As IntPtr) As Boolean
        End Function
        ''' <summary>
        ''' Success code that still carries text, but marks it as the last text of the current
        ''' chunk.
        ''' </summary>
        Private Const FILTER_S_LAST_TEXT As Integer = &H41709
        ''' <summary>
        ''' This code and the next one make fillBuffer move on to the following chunk instead of
        ''' stopping.
        ''' </summary>
        Private Const FILTER_E_EMBEDDING_UNAVAILABLE As Integer = &H80041707
        Private Const FILTER_E_LINK_UNAVAILABLE As Integer = &H80041708
        ''' <summary>
        ''' Stays non-zero only while the library is loaded, so Dispose frees it once.
        ''' </summary>
        Private dllHandle As IntPtr = IntPtr.Zero
        Private filter As IFilter
        ''' <summary>
        ''' True while the current text chunk may still hold text to fetch with GetText.
        ''' </summary>
        Private inChunk As Boolean = False
        Private chunkBuffer(4095) As Char
        Private buffer As String = ""
        ''' <summary>
        ''' The reader starts empty because bufferPos equals buffer.Length, so the first read calls
        ''' fillBuffer.
        ''' </summary>
        Private bufferPos As Integer = 0

        Public Sub New(ByVal fileName As String)
            Dim dllName As String = ""
            Dim filterPersistClass As String = ""
            Try
                getDllName(fileName, dllName, filterPersistClass)
                ' An early exit leaves filter Nothing, so every later read returns -1 or empty
                ' text.
                If Len(dllName) = 0 Or Len(filterPersistClass) = 0 Then Exit Sub
                dllHandle = LoadLibrary(dllName)
                If dllHandle = IntPtr.Zero Then Exit Sub
                Dim procAddress As IntPtr = GetProcAddress(dllHandle, "DllGetClassObject")
                If procAddress = IntPtr.Zero Then
                    Dispose(True)
                    Exit Sub
                End If
                Dim getClassObject As DllGetClassObject = Marshal.GetDelegateForFunctionPointer(procAddress, GetType(DllGetClassObject))
                Dim factoryObject As Object = Nothing
                ' A non-zero HRESULT means the DLL gave no factory for that class.
                If getClassObject(New Guid(filterPersistClass), GetType(IClassFactory).GUID, factoryObject) <> 0 Then
                    Dispose(True)
                    Exit Sub
                End If
                Dim factory As IClassFactory = factoryObject
                Dim filterObject As Object = Nothing
                Try
                    factory.CreateInstance(Nothing, GetType(IFilter).GUID, filterObject)
                Finally
                    ' The factory is released even if CreateInstance throws, but the filter object
                    ' it made is kept.
                    Marshal.ReleaseComObject(factory)
                End Try
                filter = filterObject
                ' Mode 0 opens the file for reading.
                CType(filter, IPersistFile).Load(fileName, 0)
                Dim flags As IFILTER_FLAGS
                ' The flags ask for canonical spaces, hyphens and paragraphs, so text from
                ' different filters arrives in one form. A negative HRESULT means failure.
                If filter.Init(IFILTER_INIT.CANON_PARAGRAPHS Or IFILTER_INIT.HARD_LINE_BREAKS Or IFILTER_INIT.CANON_HYPHENS Or IFILTER_INIT.CANON_SPACES Or IFILTER_INIT.APPLY_INDEX_ATTRIBUTES Or IFILTER_INIT.INDEXING_ONLY, 0, Nothing, flags) < 0 Then
                    Dispose(True)
                End If
            Catch ex As Exception
                Dispose(True)
            End Try
        End Sub

        ''' <summary>
        ''' Fetches text chunks until unread text is in buffer. False at the end of the file's text.
        ''' </summary>
        Private Function fillBuffer() As Boolean
            Dim hr As Integer
            Dim count As Integer
            Try
                ' The loop runs only while the buffer is used up, so a call with unread text
                ' returns True at once.
                While bufferPos >= buffer.Length
                    If filter Is Nothing Then Return False
                    If inChunk Then
                        ' count goes in as the capacity and comes back as the number of characters
                        ' written.
                        count = chunkBuffer.Length
                        hr = filter.GetText(count, chunkBuffer)
                        ' With FILTER_S_LAST_TEXT, the text is still copied below, but the next
                        ' pass asks for a new chunk.
                        If hr < 0 Or hr = FILTER_S_LAST_TEXT Then inChunk = False
                        If hr >= 0 Then
                            ' A call that writes 0 characters leaves the buffer empty, so the loop
                            ' fetches again.
                            buffer = New String(chunkBuffer, 0, Math.Min(count, chunkBuffer.Length))
                            bufferPos = 0
                        End If
                    Else
                        Dim stat As New STAT_CHUNK
                        hr = filter.GetChunk(stat)
                        If hr = FILTER_E_EMBEDDING_UNAVAILABLE Or hr = FILTER_E_LINK_UNAVAILABLE Then Continue While
                        If hr < 0 Then ' FILTER_E_END_OF_CHUNKS or a failure
                            Dispose(True)
                            Return False
                        End If
                        ' Chunks that hold no text are skipped, and the next pass calls GetChunk
                        ' again.
                        If (stat.flags And CHUNKSTATE.CHUNK_TEXT) <> 0 Then
                            inChunk = True
                            ' A break before a text chunk is returned first as CRLF, so words from
                            ' separate chunks do not run together. The chunk's own text is fetched
                            ' once those two characters are read.
                            If stat.breakType <> CHUNK_BREAKTYPE.CHUNK_NO_BREAK Then
                                buffer = vbCrLf
                                bufferPos = 0
                            End If
                        End If
                    End If
                End While
                Return True
            Catch ex As Exception
                Dispose(True)
                Return False
            End Try
        End Function

        Public Overrides Function Peek() As Integer
            If Not fillBuffer() Then Return -1
            ' Peek leaves bufferPos unchanged, so the next Read returns the same character.
            Return AscW(buffer.Chars(bufferPos))
        End Function

        Public Overrides Function Read() As Integer
            If Not fillBuffer() Then Return -1
            bufferPos = bufferPos + 1
            Return AscW(buffer.Chars(bufferPos - 1))
        End Function

        Public Overrides Function ReadToEnd() As String
            Dim text As New Text.StringBuilder
            While fillBuffer()
                ' Whole slices are appended, which avoids a call per character.
                text.Append(buffer, bufferPos, buffer.Length - bufferPos)
                bufferPos = buffer.Length
            End While
            Return text.ToString
        End Function

        ''' <summary>
        ''' Releases the filter before its DLL is freed. Close calls this too.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If Not filter Is Nothing Then
                Try
                    ' This drops every reference to the COM object. Any error is ignored so the
                    ' library below is still freed.
                    Marshal.FinalReleaseComObject(filter)
                Catch ex As Exception
                End Try
                filter = Nothing
            End If
            If dllHandle <> IntPtr.Zero Then
                FreeLibrary(dllHandle)
                ' Resetting the handle makes repeated calls harmless, since the constructor,
                ' fillBuffer and Close may each call Dispose.
                dllHandle = IntPtr.Zero
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
