' Shows one document's full file name, a dotted list of its attribute values and its abstract. It
' reads these from table tIndex through OleDb on the connection con. setFileName must supply the
' document before the form loads, because Load reads the document's name and id. Each attribute
' row pairs tables(i) with tableValues(i) at the same index.
Imports ClassData
Imports System.Data.OleDb

Public Class viewAbstractForm

    'local data
    Private doc As fileClassFileName
    'db data
    Private da As New OleDbDataAdapter
    ''' <summary>
    ''' Load opens this reader, and it is closed on both the normal path and the error path.
    ''' </summary>
    Private dr As OleDbDataReader

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        'initialize the values
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only the reference is stored, so later changes to the object still show through doc.
    ''' </summary>
    Public Sub setFileName(ByRef _doc As fileClassFileName)
        doc = _doc
    End Sub

    Private Sub viewAbstractForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dumpText As String = ""

        '****************************
        'setup the form
        '****************************
        On Error GoTo ErrorHandler
        ' Because previousZoomSize is forced to 1, the form is resized whenever currentZoomSize is
        ' anything other than 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        'retrieve filename
        fileNameText.Text = doc.getFileFullName()

        'abstract
        da.SelectCommand = New OleDbCommand("select * from tIndex where docId=?", con)
        ' OleDb binds ? placeholders by position, so the parameter name is ignored and the order
        ' of parameters is what counts.
        da.SelectCommand.Parameters.AddWithValue("?", doc.getDocId())
        dr = da.SelectCommand.ExecuteReader
        ' When no row matches, the attribute and abstract boxes are left unchanged.
        If dr.HasRows = True Then
            Dim integerValue As Integer
            Dim stringValue As String
            Dim doubleValue As Double

            dr.Read()
            'attributes
            classifierText.Text = ""
            ' Index 0 is skipped, and the loop assumes that tables holds at least as many entries
            ' as tableValues.
            For i = 1 To tableValues.Count - 1
                    dumpText = tables(i).getTableLabel() + ": "
                    'handle different number of spaces
                    If Len(dumpText) < 20 Then
                        dumpText = dumpText & StrDup(20 - Len(dumpText), ".")
                    ElseIf Len(dumpText) < 30 Then
                        dumpText = dumpText & StrDup(30 - Len(dumpText), ".")
                    ElseIf Len(dumpText) < 41 Then
                        dumpText = dumpText & StrDup(41 - Len(dumpText), ".")
                    End If

                    ' Types 1 and 2 pass the raw value through search.getValue, while any other
                    ' type is converted to Double and printed as it is.
                    Select Case tables(i).getTableType()
                        Case 1
                            integerValue = dr(tableValues(i).getFieldName())
                            dumpText = dumpText & search.getValue(1, tableValues(i).getFieldName(), integerValue, "")
                        Case 2
                            stringValue = dr(tableValues(i).getFieldName())
                            stringValue = search.getValue(2, tableValues(i).getFieldName(), 0, stringValue)
                            dumpText = dumpText & stringValue
                        Case Else
                            'don' need to do anything..
                            doubleValue = dr(tableValues(i).getFieldName())
                            dumpText = dumpText & CStr(doubleValue)
                    End Select
                    classifierText.Text = classifierText.Text & dumpText & vbCrLf
                Next

            abstractText.Text = dr("abstract")
        End If

        'turn off pointers
        dr.Close()
        dr = Nothing
        da.SelectCommand.Dispose()

        Exit Sub
' On Error sends any runtime error here, including a DBNull in a field; the reader is closed if it
' is still open, and the message names this form and this method.
ErrorHandler:
888:
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
    End Sub

End Class
