' Declares managed mirrors of the native text-extraction filter interface, its class factory and
' the structures they exchange, so that the program can drive such filters through COM interop. A
' caller runs Init once, then calls GetChunk in a loop. Each STAT_CHUNK it gets back says, through
' its flags, whether that chunk's content is read with GetText or with GetValue. Because the
' methods use PreserveSig, their status codes come back as Integer results instead of being raised
' as exceptions.
Imports Ixnonor
Namespace Global.IxnonorApp.IFilter
''' <summary>
''' Each value is a single bit, so a chunk's flags can be tested with And to choose between GetText
''' and GetValue.
''' </summary>
Public Enum CHUNKSTATE As Integer
    CHUNK_TEXT = &H1&
    CHUNK_VALUE = &H2&
    CHUNK_FILTER_OWNED_VALUE = &H4&
End Enum

''' <summary>
''' Every member except NONE is a distinct power of two, so values are combined with Or and passed
''' as grfFlags to Init.
''' </summary>
<Flags()> Friend Enum IFILTER_INIT As Integer
    NONE = 0
    CANON_PARAGRAPHS = 1
    HARD_LINE_BREAKS = 2
    CANON_HYPHENS = 4
    CANON_SPACES = 8
    APPLY_INDEX_ATTRIBUTES = 16
    APPLY_CRAWL_ATTRIBUTES = 256
    APPLY_OTHER_ATTRIBUTES = 32
    INDEXING_ONLY = 64
    SEARCH_LINKS = 128
    FILTER_OWNED_VALUE_OK = 512
End Enum

''' <summary>
''' Init reports this through pdwFlags, and bit 1 reports that the filter supplies OLE properties.
''' </summary>
<Flags()> Friend Enum IFILTER_FLAGS As Integer
    IFILTER_FLAGS_OLE_PROPERTIES = 1
End Enum


''' <summary>
''' GetChunk reports this for each chunk, to say what kind of break separates it from the preceding
''' one.
''' </summary>
Public Enum CHUNK_BREAKTYPE As Integer
    CHUNK_NO_BREAK = 0
    CHUNK_EOW = 1
    CHUNK_EOS = 2
    CHUNK_EOP = 3
    CHUNK_EOC = 4
End Enum

''' <summary>
''' With InterfaceIsIUnknown the vtable holds only IUnknown's slots followed by these two methods,
''' in the order they are declared.
''' </summary>
<Runtime.InteropServices.InterfaceType(Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), Runtime.InteropServices.ComImport(), Runtime.InteropServices.ComVisible(False), Runtime.InteropServices.Guid("00000001-0000-0000-C000-000000000046")> Friend Interface IClassFactory
    Sub CreateInstance(<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.Interface)> ByVal pUnkOuter As Object, ByRef refiid As Guid, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.Interface), Runtime.InteropServices.Out()> ByRef ppunk As Object)
    Sub LockServer(ByVal fLock As Boolean)
End Interface

''' <summary>
''' This is passed by value to BindRegion, and its cwcStart and cwcExtent count characters within
''' chunk idChunk.
''' </summary>
Friend Structure FILTERREGION
    Public idChunk As Integer
    Public cwcStart As Integer
    Public cwcExtent As Integer
End Structure


''' <summary>
''' ulKind 0 names the property by lpwstr, 1 by propid; both share the one pointer-sized slot.
''' </summary>
Public Structure PROPSPEC
    Public ulKind As Integer
    Public propidOrName As IntPtr
End Structure

''' <summary>
''' An array of these, with its count, tells Init which properties to return.
''' </summary>
Public Structure FULLPROPSPEC
    Public guidPropSet As Guid
    Public psProperty As PROPSPEC
End Structure

''' <summary>
''' Members must stay in the native slot order. Each returns the filter's SCODE.
''' </summary>
<Runtime.InteropServices.InterfaceType(Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown), Runtime.InteropServices.ComImport(), Runtime.InteropServices.ComVisible(False), Runtime.InteropServices.Guid("89BCB740-6119-101A-BCB7-00DD010655AF")> Friend Interface IFilter
    ''' <summary>
    ''' cAttributes gives the native side the number of aAttributes entries it reads.
    ''' </summary>
    <Runtime.InteropServices.PreserveSig()> Function Init(ByVal grfFlags As IFILTER_INIT, ByVal cAttributes As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPArray)> ByVal aAttributes As FULLPROPSPEC(), ByRef pdwFlags As IFILTER_FLAGS) As Integer
    <Runtime.InteropServices.PreserveSig()> Function GetChunk(ByRef pStat As STAT_CHUNK) As Integer
    ''' <summary>
    ''' On entry pcwcBuffer is the buffer's capacity in characters, and on return it is the count
    ''' written; U2 marshals each Char as one 16-bit unit.
    ''' </summary>
    <Runtime.InteropServices.PreserveSig()> Function GetText(ByRef pcwcBuffer As Integer, <Runtime.InteropServices.Out(), Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPArray, ArraySubType:=Runtime.InteropServices.UnmanagedType.U2)> ByVal awcBuffer As Char()) As Integer
    ''' <summary>
    ''' Only a native pointer comes back, and the value behind it is not marshalled into a managed
    ''' type.
    ''' </summary>
    <Runtime.InteropServices.PreserveSig()> Function GetValue(ByRef ppPropValue As IntPtr) As Integer
    <Runtime.InteropServices.PreserveSig()> Function BindRegion(ByVal origPos As FILTERREGION, ByRef riid As Guid, ByRef ppunk As IntPtr) As Integer
End Interface

''' <summary>
''' VB structures lay out sequentially by default, so the fields must stay in this order for
''' GetChunk to fill them correctly.
''' </summary>
Friend Structure STAT_CHUNK
    Public idChunk As Integer
    Public breakType As CHUNK_BREAKTYPE
    Public flags As CHUNKSTATE
    Public locale As Integer
    Public attribute As FULLPROPSPEC
    Public idChunkSource As Integer
    Public cwcStartSource As Integer
    Public cwcLenSource As Integer
End Structure
End Namespace
