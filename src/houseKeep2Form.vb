' A settings and housekeeping form: on load it fills its lists and combo boxes from shared profile
' values, colours itself from ixnonorColors, and counts keywords to offer report pages of 500
' keywords each. The statistics button counts rows in tIndex and tKeywords, and the keyword button
' turns each keyword's document ids into file names; both write their text into reportText. Every
' query runs on the shared connection con, which must already be open. loadProfile sets maxId,
' which decides whether a reset needs a password.
Imports System.Data.OleDb

Partial Public Class houseKeep2Form

  Inherits System.Windows.Forms.Form

  Friend WithEvents changeButton As System.Windows.Forms.Button
  Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents passwordLabel As System.Windows.Forms.Label
  Friend WithEvents passwordText As System.Windows.Forms.TextBox
  Friend WithEvents messageText As System.Windows.Forms.TextBox
  Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
  Friend WithEvents extensionList As System.Windows.Forms.ListBox
  Friend WithEvents saveExtensionButton As System.Windows.Forms.Button
  Friend WithEvents removeExtButton As System.Windows.Forms.Button
  Friend WithEvents addExtButton As System.Windows.Forms.Button
  Friend WithEvents editExtCombo As System.Windows.Forms.ComboBox
  Friend WithEvents addExtCombo As System.Windows.Forms.ComboBox
  Friend WithEvents enterEditedButton As System.Windows.Forms.Button
  Friend WithEvents editedExt As System.Windows.Forms.TextBox
  Friend WithEvents editButton As System.Windows.Forms.Button
  Friend WithEvents newExt As System.Windows.Forms.TextBox
  Friend WithEvents sortButton As System.Windows.Forms.Button
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents fileNameCombo As System.Windows.Forms.ComboBox
  Friend WithEvents maxCombo2 As System.Windows.Forms.ComboBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents maxCombo As System.Windows.Forms.ComboBox
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents pageCombo As System.Windows.Forms.ComboBox
  Friend WithEvents Label26 As System.Windows.Forms.Label

  ''' <summary>
  ''' Filled in loadProfile so that list index i is the swatch for colour index i.
  ''' </summary>
  Private WithEvents tboxes As New List(Of TextBox)
  Dim selectedColorIndex As Integer = -1
  ''' <summary>
  ''' Set by loadProfile from search.getMaxDocId; any non-zero value means documents exist, so reset
  ''' is disabled and a password is asked for.
  ''' </summary>
  Dim maxId As Long

  Public Sub New()
    InitializeComponent()
  End Sub

  Private Sub houseKeep2Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Any error jumps to the handler, which shows the form and method name with the error text and
    ' skips the remaining steps.
    On Error GoTo errorHandler

    deleteExtIdList = New ListBox

    loadExtList()

    ' Index 0 is the default; loadProfile then always replaces fileNameCombo's choice and replaces
    ' abstractNCombo's only when an item matches abstractN.
    addExtCombo.SelectedIndex = 0
    editExtCombo.SelectedIndex = 0
    abstractNCombo.SelectedIndex = 0
    fileNameCombo.SelectedIndex = 0
    loadProfile()

    ' Any user type other than 0 gets a disabled third-tab panel.
    If userType <> 0 Then
      tabPage3Panel.Enabled = False
    End If

    Me.BackColor = Color.FromArgb(ixnonorColors(0))
    TabPage2.BackColor = Color.FromArgb(ixnonorColors(5))
    TabPage3.BackColor = Color.FromArgb(ixnonorColors(6))
    headLabel.BackColor = Color.FromArgb(ixnonorColors(5))
    ' The designer layout is at scale 1.0, so the form is resized only when the current zoom
    ' differs from that.
    previousZoomSize = 1.0F
    If previousZoomSize <> currentZoomSize Then
      reSizeObject.resizeForm(Me)
    End If
    ToolTip1.ShowAlways = True
    ToolTip1.AutoPopDelay = 10000
    ToolTip1.SetToolTip(systemStatButton, "See System Statistics.")
    ToolTip1.SetToolTip(keywordInfoButton, "Generate Keyword - File Names Information.")
    ToolTip1.SetToolTip(seeLogButton, "Open and Read the Logfile.")
    ToolTip1.SetToolTip(clearButton, "Clear LogFile.")
    ToolTip1.SetToolTip(saveLogButton, "Save above in a file.")
    ToolTip1.SetToolTip(printButton, "Print the above Text.")
    ToolTip1.SetToolTip(absButton, "Get abstract of current selections.")

    ToolTip1.SetToolTip(classButton, "Get Classification of current selections.")
    ToolTip1.SetToolTip(addExtButton, "Add extension of files to be displayed and treated as Text files.")
    ToolTip1.SetToolTip(removeExtButton, "Remove extension of files that were read and treated as Text files.")
    ToolTip1.SetToolTip(changeColorButton, "Change the selected color.")
    ToolTip1.SetToolTip(restoreButton, "Reset to factory set colors.")
    ToolTip1.SetToolTip(saveColorButton, "Save the selected colors and profile.")
    ToolTip1.SetToolTip(invalidInfoButton, "For Invalid files, get their updated Classification and Abstracts.")

    ' Populate the combo box for keyword reports
    Dim cmd As New OleDbCommand("select count(*) from tkeywords where keywordId > 0 and len(docids) > 0 ", con)
    ' Counts keywords with id above 0 and a non-empty docIds list; the Int64 result is narrowed to
    ' Integer.
    Dim numK As Integer = Convert.ToInt64(cmd.ExecuteScalar)


    ' The quotient is not rounded, and the loop runs while i <= min: 1200 keywords gives 2.4 and
    ' pages 1 to 3, 1000 gives 2.0 and also pages 1 to 3, and 0 keywords still gives page 1.
    Dim min As Single = numK / 500
    Dim i As Single

    For i = 0 To min
      pageCombo.Items.Add(i + 1)
    Next
    pageCombo.SelectedIndex = 0

    Exit Sub
errorHandler:
888:
    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
  End Sub

  Private Sub loadProfile()

    On Error GoTo errorHandler

    ' In evaluation mode the record limits are shown but cannot be changed.
    If evaluation Then
      maxCombo.Enabled = False
      maxCombo2.Enabled = False
    End If

    ' The combo box had been entered in load form.
    maxCombo.SelectedIndex = maxCombo.FindStringExact(maxRecord)
    maxCombo2.SelectedIndex = maxCombo2.FindStringExact(maxRecord2)
    ' The order of these Adds must match the colour index order in ixnonorColors.
    tboxes.Add(color0Text)
    tboxes.Add(color1Text)
    tboxes.Add(color2Text)
    tboxes.Add(color3Text)
    tboxes.Add(color4Text)
    tboxes.Add(color5Text)
    tboxes.Add(color6Text)
    tboxes.Add(color7Text)

    Dim i As Integer
    ' tboxes index i shows ixnonorColors(i), so ixnonorColors may hold at most eight entries or the
    ' lookup fails.
    For i = 0 To UBound(ixnonorColors)
      tboxes.Item(i).BackColor = Color.FromArgb(ixnonorColors(i))
    Next

    ' The last item whose numeric value equals abstractN wins; if none matches, index 0 from the
    ' load step stays.
    For i = 0 To abstractNCombo.Items.Count - 1
      If Val(abstractNCombo.Items(i)) = abstractN Then abstractNCombo.SelectedIndex = i
    Next
    ' Stored profile integers are used directly as indexes; an out-of-range value raises an error,
    ' and the handler then skips the rest, including the maxId check.
    fileNameCombo.SelectedIndex = abstractIF
    displayCombo.SelectedIndex = displayFormat
    myComputerCombo.SelectedIndex = mycomputerSearch
    explorerCombo.SelectedIndex = explorerOff
    ixnonorDirText.Text = ixnonorFilesDir
    ' The comparison ignores case.
    If UCase(ixnonorFilesDir) = UCase(defaultIxnonorDir) Then
      messageText.Text = "Default Ixnonor File Directory" & vbCrLf
    End If
    maxId = search.getMaxDocId()
    If maxId <> 0 Then
      resetButton.Enabled = False
      messageText.Text = messageText.Text & "Database not empty. Password required." & vbCrLf & "At least 90% validity required."
      passwordText.Visible = True
      passwordLabel.Visible = True

    Else
      passwordText.Visible = False
      passwordLabel.Visible = False
      resetButton.Enabled = True
    End If

    Exit Sub
errorHandler:
888:
    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
  End Sub

  ''' <summary>
  ''' Clears first so repeated calls do not duplicate entries, then copies each item of the shared
  ''' extensions list.
  ''' </summary>
  Private Sub loadExtList()
    On Error GoTo errHandler
    Dim i As Integer
    extensionList.Items.Clear()
    For i = 0 To extensions.Items.Count - 1

      extensionList.Items.Add(extensions.Items(i))

    Next

    Exit Sub
errHandler:
888:
    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)


  End Sub



  ''' <summary>
  ''' Builds a five-line statistics report; each label is padded with dots to 48 characters so the
  ''' numbers line up.
  ''' </summary>
  Private Sub systemStatButton_Click(sender As Object, e As EventArgs) Handles systemStatButton.Click
    Dim da As New OleDbDataAdapter
    Dim ds As DataSet
    Dim s As String
    Dim space As String
    On Error GoTo errHandler

    s = "Date of Report: " & Now & vbCrLf
    ' Get the largest id used. Some of the low numbers might have been deleted if the files were invalid

    space = "(1) Largest File ID: "
    ' "(1) Largest File ID: " is 21 characters, so 27 dots are added; labels of 48 or more
    ' characters stay as they are.
    If Len(space) < 48 Then
      space = space & StrDup(48 - Len(space), ".")
    End If

    s = s & space & search.getMaxDocId() & vbCrLf
    ds = New DataSet
    ' Counts documents by loading every docId into a DataSet and taking the row count.
    da.SelectCommand = New OleDbCommand("SELECT docId FROM tIndex ", con)
    da.Fill(ds, "tIndex")
    space = "(2) Number of File Names in Ixnonor:"
    If Len(space) < 48 Then
      space = space & StrDup(48 - Len(space), ".")
    End If
    s = s & space & ds.Tables("tIndex").Rows.Count & vbCrLf
    ds.Dispose()
    ds = New DataSet
    da.SelectCommand = New OleDbCommand("SELECT * FROM tIndex where suppress= 1 ", con)
    da.Fill(ds, "tIndex")
    space = "(3) Number of File Names Suppressed in Ixnonor: "
    If Len(space) < 48 Then
      space = space & StrDup(48 - Len(space), ".")
    End If
    s = s & space & ds.Tables("tIndex").Rows.Count & vbCrLf
    ds.Dispose()

    Dim mDataReader As OleDbDataReader
    Dim j As Integer
    ' j counts every keyword row with id 0 or above, and t counts only those whose trimmed docIds
    ' is not blank.
    da.SelectCommand = New OleDbCommand("SELECT * FROM tKeywords where keywordId >=0 ", con)
    mDataReader = da.SelectCommand.ExecuteReader
    Dim t As Integer = 0
    While mDataReader.Read()
      If Len(Trim(mDataReader("docIds"))) > 0 Then   ' Don't bother with the others
        t = t + 1

      End If
      j = j + 1
    End While
    space = "(4) Number of Keywords: "
    If Len(space) < 48 Then
      space = space & StrDup(48 - Len(space), ".")
    End If

    s = s & space & j & vbCrLf
    space = "    Number of Keywords indexed with File Names:"
    If Len(space) < 48 Then
      space = space & StrDup(48 - Len(space), ".")
    End If
    s = s & space & t & vbCrLf
    mDataReader.Close()
    mDataReader = Nothing
    reportText.Text = s
    da.Dispose()


    Exit Sub
errHandler:
888:
    ' Closes the reader on failure so the shared connection can run later commands.
    If Not mDataReader Is Nothing Then mDataReader.Close()
    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
  End Sub


  ''' <summary>
  ''' Lists each keyword of the chosen page with the file names of its documents.
  ''' </summary>
  Private Sub keywordInfoButton_Click(sender As Object, e As EventArgs) Handles keywordInfoButton.Click
    Dim k As Integer
    Dim i As Integer
    Dim j As Integer
    Dim s As String = ""
    Dim da As New OleDbDataAdapter
    Dim da2 As New OleDbDataAdapter

    On Error GoTo errHandler
    messageLabel.Visible = True
    messageLabel.Text = "Please wait ..."
    ' Lets the "Please wait" message paint before the long query starts.
    Application.DoEvents()
    da2.SelectCommand = New OleDbCommand("SELECT * FROM tKeywords where keywordId >=0 and len(docIds)>0 order by keyword ", con)

    Dim mDataReader As OleDbDataReader = da2.SelectCommand.ExecuteReader

    ' Each page is 500 keywords.
    Dim docID As String
    Dim docIdsA() As String, fileNames As String
    While mDataReader.Read()
      k = k + 1
      ' k is the 1-based position in keyword order, and page p holds positions p*500+1 to
      ' (p+1)*500; SelectedIndex 1 gives 501 to 1000. Rows outside the page are still read, only
      ' skipped.
      If k > pageCombo.SelectedIndex * 500 And k <= (pageCombo.SelectedIndex + 1) * 500 Then
        docID = mDataReader("docIds")
        If Len(Trim(mDataReader("docIds"))) > 0 Then   ' Don't bother with the others

          ' A keyword flagged with overflow has more ids, which getOverflows supplies to be
          ' appended to the list.
          If mDataReader("overflow") = 1 Then
            docID = docID & getOverflows(mDataReader("keywordId"))
          End If
          s = s & vbCrLf & mDataReader("keyword")

          ' The loop skips the first and last elements, so ids are expected between a leading and
          ' a trailing comma: ",3,7," splits into "", "3", "7", "" and yields 3 and 7.
          docIdsA = Split(docID, ",")
          fileNames = ""
          For i = 1 To UBound(docIdsA) - 1
            j = Val(docIdsA(i))

            Dim ds As New DataSet
            ' One query per document id; if no tIndex row exists, Rows.Item(0) raises an error and
            ' the handler ends the report.
            da.SelectCommand = New OleDbCommand("SELECT * FROM tIndex where docId=" & j, con)
            da.Fill(ds, "tIndex")
            Dim dr1 As DataRow
            dr1 = ds.Tables("tIndex").Rows.Item(0)
            If Len(fileNames) > 0 Then fileNames = fileNames & ","
            fileNames = fileNames & dr1("fileName")
            ds.Dispose()
          Next
          ' Now that we got the docids of this keyword find the corresponding file name for each and put them together
          If Len(fileNames) > 0 Then s = s & "|" & fileNames & vbCrLf
        End If
      End If
    End While
    ' Replaces any earlier report with a header and the collected lines.
    reportText.Text = "Date of Print: " & Now & vbCrLf & "Keyword | associated File Names: " & vbCrLf & s
    da.Dispose()
    mDataReader.Close()
    mDataReader = Nothing
    da2.Dispose()
    messageLabel.Text = ""

    Exit Sub
errHandler:
888:
    If Not mDataReader Is Nothing Then mDataReader.Close()
    MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
  End Sub

End Class
