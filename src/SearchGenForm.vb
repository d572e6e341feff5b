' Builds a file search over an OleDb index from picked keywords, free words, date and size
' criteria, then hands the matches to the current selection. Picked keywords sit in searchWordText
' joined by sep, and each one's comma-delimited docId list is read from tKeywords. In "or" mode
' every list goes through keywordSearch2; in "and" mode the lists are intersected first. Free
' words add LIKE queries on tIndex, and a criteria-only search scans tIndex directly. Every path
' fills one ListBox of fileClassFileName objects whose score grows per match, and fitsize, abort
' and maxRecord2 limit it in each loop.
Imports System.Data.OleDb
Imports System.IO

Public Class SearchGenForm

    ''' <summary>
    ''' Scratch holder for the docId list of the keyword being read in searchButton_Click; it is
    ''' reassigned for each keyword.
    ''' </summary>
    Dim docIds As String
    ''' <summary>
    ''' Set by the cancel button and polled inside the search loops; those loops call
    ''' Application.DoEvents, which lets the click run mid-search. fixButtons(1) clears it again.
    ''' </summary>
    Dim abort As Boolean = False
    ''' <summary>
    ''' Separator between picked keywords in searchWordText; keywordBox_Click writes it and
    ''' searchButton_Click splits on it.
    ''' </summary>
    Dim sep As String = ";" & Chr(30)

    Private Sub gSearchForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Forcing previousZoomSize to 1 means the form is rescaled whenever the shared
        ' currentZoomSize is anything other than 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)
        lMDCombo1.SelectedIndex = 0
        cDateCombo1.SelectedIndex = 0
        lADCombo1.SelectedIndex = 0
        sizeCombo1.SelectedIndex = 0
        orCombo.SelectedIndex = 0
        orComboA.SelectedIndex = 0
        Me.BackColor = Color.FromArgb(ixnonorColors(0))
        Panel1.BackColor = Color.FromArgb(ixnonorColors(1))
        searchWordText.BackColor = Color.FromArgb(ixnonorColors(1))
        ToolTip1.ShowAlways = True
        ToolTip1.AutoPopDelay = 10000 '10 secs
        ToolTip1.SetToolTip(keywordBox, "Select Keyword.")
        ToolTip1.SetToolTip(clearKButton, "Clear selected keywords.")
        ToolTip1.SetToolTip(showButton, "Show Keywords.")
        ToolTip1.SetToolTip(clearfButton, "Clear Free Text Box.")
        ToolTip1.SetToolTip(searchButton, "Search.")
        ToolTip1.SetToolTip(orCombo, "Boolean Operator Or/And joining the Search words.")
        ToolTip1.SetToolTip(previousButton, "Get previous used search words.")
        ToolTip1.SetToolTip(pathCheck, "SubPath refers to SubDirectory Name of the file, but not including the IxnonorFiles Path." & vbCrLf & _
        "For example, if the file is 'c:\program files\Ixnonor\IxnonorFiles\temp\xx.doc', the subPath is 'temp'.")
        'loading keywords.
        loadKeywords(1, 0)
        ' Shows the shared maxRecord2 limit; changing the combo writes it back through
        ' maxCombo_SelectedIndexChanged.
        maxCombo.SelectedIndex = maxCombo.FindStringExact(maxRecord2)
    End Sub
    ''' <summary>
    ''' Down arrow moves focus into the suggestion list and selects its first entry, so Enter can
    ''' then pick it through keywordBox_KeyDown.
    ''' </summary>
    Private Sub getKwText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
       Handles getKWText.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Down Then
            If keywordBox.Visible And keywordBox.Items.Count > 0 Then
                keywordBox.Focus()
                keywordBox.SelectedIndex = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refills the suggestion list as the user types. It scans the shared keywords list for the
    ''' first entry that sorts at or after the typed text and also contains it, then lists every
    ''' keyword from that point to the end.
    ''' </summary>
    Private Sub getKwText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles getKWText.TextChanged
        Dim i As Integer
        Dim found As Boolean
        Dim wordk As String
        Dim f As Integer

        On Error GoTo 888

        wordk = Trim(getKWText.Text)

        ' Clearing the text, as keywordBox_Click does, returns here and leaves the list untouched.
        If Len(wordk) = 0 Then Exit Sub
        keywordBox.Items.Clear()
        keywordBox.Visible = False
        If keywords.Items.Count < 1 Then
            MsgBox("No Keywords defined.")
            Exit Sub
        End If

        i = 0
        found = False
        ' Comparison is case-insensitive. Example with keywords apple, banana, cherry and typed
        ' "an": APPLE sorts after AN but lacks it, so i becomes 1; BANANA sorts after AN and
        ' contains it, so the list shows banana and cherry. If nothing qualifies, i ends at the
        ' count and the list is shown empty.
        While i <= keywords.Items.Count - 1 And Not found
            'for each item in the keywords list
            keyword = CType(keywords.Items(i), ClassData.keywordType)
            If UCase(keyword.ToString) >= UCase(wordk) Then
                If InStr(UCase(keyword.ToString), UCase(wordk)) > 0 Then
                    found = True
                Else : i = i + 1
                End If
            Else : i = i + 1
            End If
        End While
        If i < 0 Then i = 0
        keywordBox.Visible = True
        keywordBox.AllowDrop = True
        ' Entries after the first hit are added whether or not they contain the typed text.
        For f = i To keywords.Items.Count - 1
            keyword = CType(keywords.Items(f), ClassData.keywordType)
            keywordBox.Items.Add(keyword)
        Next
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name() & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Appends the chosen keyword to searchWordText, unless it already appears among the
    ''' sep-separated entries, then hides the list and clears the typing box.
    ''' </summary>
    Private Sub keywordBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles keywordBox.Click
        Dim X As String()
        Dim fx As Integer
        Dim found As Boolean

        On Error GoTo 888

        If keywordBox.SelectedIndex < 0 Then Exit Sub
        ' An empty searchWordText splits to one empty entry, which never equals a selected
        ' keyword.
        X = Split(searchWordText.Text, sep)
        found = False
        For fx = 0 To UBound(X) And found = False
            If keywordBox.Text = X(fx) Then
                found = True
            End If
        Next
        If Not found Then
            ' The separator goes only between entries, so the text never starts with sep.
            If Len(searchWordText.Text) > 0 Then searchWordText.Text += sep
            searchWordText.Text = searchWordText.Text + keywordBox.Text
        Else
            PauseProg(messageLabel, "Already selected.", 1, 1)
        End If
        ' Clearing getKWText raises TextChanged with empty text, which exits at once and does not
        ' refill the list.
        keywordBox.Visible = False
        keywordBox.Items.Clear()
        getKWText.Text = ""
        Exit Sub
888:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name() & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Enter in the list picks the entry the same way a mouse click does.
    ''' </summary>
    Private Sub keywordBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles keywordBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            keywordBox_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Drops all picked keywords and the typed filter together.
    ''' </summary>
    Private Sub clearKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles clearKButton.Click
        searchWordText.Text = ""
        keywordBox.Visible = False
        getKWText.Text = ""
    End Sub

    ''' <summary>
    ''' Toggles a full, unfiltered keyword list; the Visible flag is the toggle state.
    ''' </summary>
    Private Sub showButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles showButton.Click
        Dim k As Integer
        If Not keywordBox.Visible Then
            keywordBox.Items.Clear()
            keywordBox.Visible = True
            keywordBox.AllowDrop = True
            For k = 0 To keywords.Items.Count - 1
                keyword = CType(keywords.Items(k), ClassData.keywordType)
                keywordBox.Items.Add(keyword)
            Next
            If keywordBox.Items.Count = 0 Then
                MsgBox("There are no keywords with files indexed")
                keywordBox.Visible = False
            End If
        Else
            keywordBox.Visible = False
        End If
    End Sub

    Private Sub clearfButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles clearfButton.Click
        freeKeyText.Text = ""
    End Sub

    ''' <summary>
    ''' The dialog gets the free-text box so it can write a previously used search into it; it runs
    ''' modally and is closed afterwards.
    ''' </summary>
    Private Sub previousButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles previousButton.Click
        freeWordsForm.setTextBox(freeKeyText)
        freeWordsForm.ShowDialog()
        freeWordsForm.Close()
    End Sub

    ''' <summary>
    ''' This handler and the three below enable a criterion's input controls only while its box is
    ''' checked; searchButton_Click and fitsize read the check boxes, not the enabled state.
    ''' </summary>
    Private Sub sizeCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sizeCheck.Click
        If sizeCheck.Checked Then
            sizeCombo1.Enabled = True
            sizeCombo2.Enabled = True
        Else
            sizeCombo1.Enabled = False
            sizeCombo2.Enabled = False
        End If
    End Sub

    Private Sub cDateCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cDateCheck.Click
        If cDateCheck.Checked Then
            cDateCombo1.Enabled = True
            cDateText2.Enabled = True
            DateTimePicker1.Enabled = True
        Else
            cDateCombo1.Enabled = False
            cDateText2.Enabled = False
            DateTimePicker1.Enabled = False
        End If
    End Sub

    Private Sub lMDCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lMDCheck.Click
        If lMDCheck.Checked Then
            lMDCombo1.Enabled = True
            lMDText2.Enabled = True
            DateTimePicker2.Enabled = True
        Else
            lMDCombo1.Enabled = False
            lMDText2.Enabled = False
            DateTimePicker2.Enabled = False
        End If
    End Sub

    Private Sub lADCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lADCheck.Click
        If lADCheck.Checked Then
            lADCombo1.Enabled = True
            lADText2.Enabled = True
            DateTimePicker3.Enabled = True
        Else
            lADCombo1.Enabled = False
            lADText2.Enabled = False
            DateTimePicker3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Takes effect only where a loop checks abort, after Application.DoEvents has let this click
    ''' through.
    ''' </summary>
    Private Sub cancelSearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cancelSearchButton.Click
        abort = True
    End Sub

    ''' <summary>
    ''' maxRecord2 is shared state; every search loop compares the candidate count against it.
    ''' </summary>
    Private Sub maxCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles maxCombo.SelectedIndexChanged
        maxRecord2 = maxCombo.Text
    End Sub

    ''' <summary>
    ''' Validates input, gathers candidates from keywords, free words or criteria alone into
    ''' candFiles2, then asks whether to replace or extend currentSelection. Exits through label 666
    ''' hand the partial result to that prompt, and 888 reports errors.
    ''' </summary>
    Private Sub searchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles searchButton.Click
        Dim Xword As String()
        Dim searchWord As String
        Dim x As Integer
        Dim getFree As Boolean
        Dim getDataOK As Boolean
        Dim docIdParts As String()
        Dim fx As Integer
        Dim fx2 As Integer
        Dim msgStr As String
        Dim validSearch As Boolean
        Dim adaptor As OleDbDataAdapter
        Dim ds As DataSet
        Dim dr As DataRow
        Dim candFiles2 As ListBox
        Dim selFiles As String
        Dim selDocIds As String
        Dim selFiles2 As String
        Dim selected As Boolean
        Dim selDocIds2 As String
        Dim reader As OleDbDataReader
        Dim fileName As ClassData.fileClassFileName
        Dim B As Integer
        Dim extra As String
        Dim candFiles() As ClassData.fileClassFileName
        Dim fileParams As New List(Of String)
        Dim abstractParams As New List(Of String)
        Dim extraParams As New List(Of Double)

        getDataOK = False
        getFree = False
        adaptor = New OleDbDataAdapter()
        On Error GoTo 888

        'removing returns
        freeKeyText.Text = Replace(freeKeyText.Text, Chr(13) & Chr(10), " ")
        'trim is needed
        freeKeyText.Text = Trim(freeKeyText.Text)
        'eliminate double spaces
        While InStr(freeKeyText.Text, "  ") > 0
            freeKeyText.Text = Replace(freeKeyText.Text, "  ", " ")
        End While

        ' After the normalisation above, splitting on one space yields no empty words, so each
        ' word is held to the three-character minimum.
        If Len(freeKeyText.Text) > 0 Then 'freeword searchText entered
            getFree = True
            'need at least 3 characters per word
            Xword = Split(freeKeyText.Text, " ")
            For x = 0 To UBound(Xword)
                If Len(Xword(x)) < 3 Then
                    MsgBox("For free search text, if used, at least 3 characters in each word is required.")
                    Exit Sub
                End If
            Next
            If Not abstractCheck.Checked And Not filenameCheck.Checked Then
                MsgBox("For free search text, Abstract or/and Filename need to be checked.")
                Exit Sub
            End If
        End If

        ' Any date or size criterion sets getFree, which later makes each keyword or free-word hit
        ' pass fitsize and makes a criteria-only search possible.
        If lADCheck.Checked Then
            getFree = True
            If Not datetimeObject.correctDate(lADText2.Text) Then
                MsgBox("Invalid Last Accessed date.")
                Exit Sub
            End If
        End If

        If lMDCheck.Checked Then
            getFree = True
            If Not datetimeObject.correctDate(lMDText2.Text) Then
                MsgBox("Invalid Last modified date.")
                Exit Sub
            End If
        End If

        If cDateCheck.Checked Then
            getFree = True
            If Not datetimeObject.correctDate(cDateText2.Text) Then
                MsgBox("Invalid Creation date. ")
                Exit Sub
            End If
        End If

        If sizeCheck.Checked Then
            getFree = True
            If sizeCombo2.SelectedIndex < 0 Then
                MsgBox("File size Not selected.")
                Exit Sub
            End If
        End If


        ' At least one of free text, a picked keyword or a checked criterion is needed.
        If Len(freeKeyText.Text) = 0 And Len(searchWordText.Text) = 0 And Not getFree Then
            MsgBox("Please enter Free Search Word or select search key or at least one other search criterion.")
            Exit Sub
        End If

        'variables initialized here for each new search
        msgStr = ""
        validSearch = True
        getDataOK = False

        ' Locks the form but keeps Cancel enabled for the duration of the search; every exit path
        ' below runs fixButtons(1).
        fixButtons(0)
        abort = False
        candFiles2 = New ListBox()
        ' Only empty entries are skipped; each non-empty entry is looked up exactly in tKeywords.
        Xword = Split(searchWordText.Text, sep)
        ' Or mode: each keyword's documents are merged into candFiles2, and a file listed under
        ' two keywords ends with score 2.
        If orComboA.SelectedIndex = 0 Then 'or
            For fx = 0 To UBound(Xword)
                If Len(Xword(fx)) > 0 Then
                    ds = New DataSet()
                    adaptor.SelectCommand = New OleDbCommand _
                    ("select docIds,overflow,keywordId from tKeywords where keyword =?", con)
                    adaptor.SelectCommand.Parameters.AddWithValue("@keyword", Xword(fx))
                    adaptor.Fill(ds, "tKeywords")
                    ' A keyword with no row in tKeywords ends the search through the error path.
                    If ds.Tables("tKeywords").Rows.Count = 0 Then GoTo 888
                    dr = ds.Tables("tKeywords").Rows(0)
                    docIds = dr("docIds")
                    ' When the row is marked as overflowed, the extra docIds from getOverflows are
                    ' appended to its list.
                    If dr("overflow") = 1 Then
                        docIds = docIds & getOverflows(dr("keywordId"))
                    End If
                    ds.Dispose()
                    adaptor.SelectCommand.Dispose()
                    If getFree Then getDataOK = True
                    ' Passing validSearch ByRef lets keywordSearch2 overwrite it with its own
                    ' per-file result; a False return means the limit was hit, abort was set or an
                    ' error occurred.
                    If Not keywordSearch2(docIds, candFiles2, getFree, validSearch, msgStr) Then
                        GoTo 666
                    End If
                End If
            Next
        Else 'And
            ' And mode: docId lists are intersected keyword by keyword, and only the final
            ' intersection is loaded.
            selected = False
            selDocIds = ""
            fx = 0
            selDocIds2 = ""
            While fx <= UBound(Xword) And Not selected
                If Len(Xword(fx)) > 0 Then
                    ds = New DataSet()
                    adaptor.SelectCommand = New OleDbCommand _
                    ("select docIds,overflow,keywordId from tKeywords where keyword =?", con)
                    adaptor.SelectCommand.Parameters.AddWithValue("@keyword", Xword(fx))
                    adaptor.Fill(ds, "tKeywords")
                    If ds.Tables("tKeywords").Rows.Count = 0 Then GoTo 888
                    dr = ds.Tables("tKeywords").Rows(0)
                    docIds = dr("docIds")
                    If dr("overflow") = 1 Then
                        docIds = docIds & getOverflows(dr("keywordId"))
                    End If
                    ds.Dispose()
                    adaptor.SelectCommand.Dispose()
                    If fx = 0 Then
                        selDocIds2 = docIds
                        selDocIds = docIds
                    Else
                        ' Lists have leading and trailing commas, so inner items run from 1 to
                        ' UBound-1 and a ",id," match cannot hit part of a longer id. Example:
                        ' kept ",3,5,9," and new ",5,9,12," give ",5,9,".
                        docIdParts = Split(docIds, ",")
                        selDocIds2 = ","
                        For fx2 = 1 To UBound(docIdParts) - 1
                            If InStr(selDocIds, "," & docIdParts(fx2) & ",") > 0 Then
                                selDocIds2 = selDocIds2 & docIdParts(fx2) & ","
                            End If
                        Next
                        selDocIds = selDocIds2
                    End If
                    ' A bare "," means the intersection is empty, so the remaining keywords are
                    ' not read.
                    If Len(selDocIds2) < 2 Then selected = True  'no need to go with the rest
                End If
                fx = fx + 1
            End While

            ' With an empty intersection nothing is added and candFiles2 stays empty unless free
            ' words match.
            If Len(selDocIds2) > 1 Then
                If Not keywordSearch2(selDocIds2, candFiles2, getFree, validSearch, msgStr) Then
                    GoTo 666
                End If
            End If
        End If

        selFiles = ""
        selFiles2 = ""
        ' Builds one WHERE clause: filename terms joined by the Or/And choice, abstract terms
        ' joined the same way, and the two groups always joined by or. Words of two characters or
        ' fewer are skipped.
        If Len(freeKeyText.Text) > 0 And (filenameCheck.Checked Or abstractCheck.Checked) Then
            Xword = Split(freeKeyText.Text, " ")
            For fx = 0 To UBound(Xword)
                '3 characters or more
                If Len(Trim(Xword(fx))) > 2 Then
                    searchWord = Trim(Xword(fx))
                    If filenameCheck.Checked Then
                        If Len(selFiles) > 0 Then
                            If orCombo.SelectedIndex = 0 Then
                                selFiles = selFiles & " or "
                            Else : selFiles = selFiles & " and "
                            End If
                        End If
                        ' With SubPath checked the term tests the fileName column, otherwise
                        ' fileFullName.
                        If pathCheck.Checked Then
                            selFiles = selFiles & " fileName like ? "
                        Else : selFiles = selFiles & " fileFullName like ? "
                        End If
                        ' Each term's value is wrapped in % so it matches anywhere in the column.
                        fileParams.Add("%" & searchWord & "%")
                    End If
                    If abstractCheck.Checked Then
                        If Len(selFiles2) > 0 Then
                            If orCombo.SelectedIndex = 0 Then
                                selFiles2 = selFiles2 & " or "
                            Else : selFiles2 = selFiles2 & " and "
                            End If
                        End If
                        selFiles2 = selFiles2 & " abstract like ? "
                        abstractParams.Add("%" & searchWord & "%")
                    End If
                End If
            Next
            If Len(selFiles2) > 0 Then
                If Len(selFiles) > 0 Then
                    ' Example for "alpha beta", both boxes, Or: ((fileFullName like ? or
                    ' fileFullName like ?) or (abstract like ? or abstract like ?)).
                    selFiles = "(" & selFiles & ") or (" & selFiles2 & ")"
                Else : selFiles = selFiles2
                End If
            End If
            ' With no terms the query reduces to every row with suppress = 0.
            If Len(selFiles) > 0 Then selFiles = "(" & selFiles & ") and "
            adaptor.SelectCommand = New OleDbCommand _
            ("select * from tIndex where " & selFiles & " suppress =0 ", con)
            ' OleDb placeholders are positional, so filename values must be added before abstract
            ' values to match the clause order built above.
            For Each likeValue As String In fileParams
                adaptor.SelectCommand.Parameters.AddWithValue("@word", likeValue)
            Next
            For Each likeValue As String In abstractParams
                adaptor.SelectCommand.Parameters.AddWithValue("@word", likeValue)
            Next
            reader = adaptor.SelectCommand.ExecuteReader()

            If getFree Then getDataOK = True
            While reader.Read()
                selDocIds2 = ""
                ' Rows rejected by includeFile are skipped before any scoring.
                If includeFile(reader.Item("fileFullName")) Then
                    validSearch = True
                    If getFree Then
                        fileName = New ClassData.fileClassFileName(reader)
                        ' When date or size criteria are on, each matched row must also pass them.
                        validSearch = fitsize(fileName, realTimeCheck.Checked)
                    End If
                    If validSearch Then 'pass size test
                        ' A file already found by keywords or an earlier row gains a point instead
                        ' of being added twice.
                        B = candFiles2.FindStringExact(reader.Item("fileFullName"))
                        If B < 0 Then 'not found
                            fileName = New ClassData.fileClassFileName(reader)
                            fileName.addScore(1)
                            If abort Then
                                msgStr = "Search discontinued." & Chr(13) & Chr(10)
                                reader.Close()
                                adaptor.SelectCommand.Dispose()
                                GoTo 666
                            End If
                            ' Reaching maxRecord2 stops the read and keeps what was collected for
                            ' the prompt.
                            If candFiles2.Items.Count >= maxRecord2 Then
                                msgStr = "Max. # of " & maxRecord2 & " reached." & Chr(13) & Chr(10)
                                reader.Close()
                                adaptor.SelectCommand.Dispose()
                                GoTo 666
                            Else
                                candFiles2.Items.Add(fileName)
                                ' Repaints the progress label every 500 new files; DoEvents is
                                ' also what lets a Cancel click set abort.
                                If candFiles2.Items.Count Mod 500 = 0 Then
                                    messageLabel.Text = "Search .. " & candFiles2.Items.Count
                                    Application.DoEvents()
                                End If
                            End If
                        Else
                            fileName = candFiles2.Items(B)
                            fileName.addScore(1)
                        End If
                    End If
                End If
            End While

            reader.Close()
            reader = Nothing
            adaptor.SelectCommand.Dispose()
        End If
        ' The 0-based list is copied to an array, sorted by QuickSortDocs and reloaded; with one
        ' file or none there is nothing to sort.
        If candFiles2.Items.Count > 1 Then
            ReDim candFiles(candFiles2.Items.Count - 1)
            For B = 0 To candFiles2.Items.Count - 1
                candFiles(B) = candFiles2.Items(B)
            Next
            QuickSortDocs(candFiles, 0, UBound(candFiles), 99)
            candFiles2.Items.Clear()
            For B = 0 To UBound(candFiles)
                candFiles2.Items.Add(candFiles(B))
            Next
        End If
        extra = ""
        ' Criteria-only search: no free words and no keywords. Without realtime, each criterion is
        ' pushed into the SQL; with realtime, all rows are read and each file is tested on disk
        ' through fitsize.
        If Len(freeKeyText.Text) = 0 And Len(searchWordText.Text) = 0 And getFree Then  'date  only
            If Not realTimeCheck.Checked Then
                If lADCheck.Checked Then
                    extra = extra & " and lastAccessTime " & lADCombo1.Text & " ? "
                    ' The date text plus six zeros forms the same number that fitsize compares
                    ' against for this criterion.
                    extraParams.Add(CDbl(lADText2.Text & "000000"))
                End If
                If lMDCheck.Checked Then
                    extra = extra & " and lastWriteTime " & lMDCombo1.Text & " ? "
                    extraParams.Add(CDbl(lMDText2.Text & "000000"))
                End If
                If cDateCheck.Checked Then
                    extra = extra & " and creationTime " & cDateCombo1.Text & " ? "
                    extraParams.Add(CDbl(cDateText2.Text & "000000"))
                End If
                If sizeCheck.Checked Then
                    ' The operator comes from the combo text and the size is kilobytes times 1024,
                    ' so "<" with 100 gives " and length <102400".
                    extra = extra + " and length " & sizeCombo1.Text & sizeCombo2.Text * 1024
                End If
            End If
            ' The date values go in the order their clauses were appended, again matching
            ' positional placeholders.
            adaptor.SelectCommand = New OleDbCommand("select * from tIndex where suppress=0 " & extra, con)
            For Each dateValue As Double In extraParams
                adaptor.SelectCommand.Parameters.AddWithValue("@date", dateValue)
            Next

            reader = adaptor.SelectCommand.ExecuteReader()

            While reader.Read()
                If abort Then
                    msgStr = "Search discontinued." & Chr(13) & Chr(10)
                    reader.Close()
                    reader = Nothing
                    adaptor.SelectCommand.Dispose()
                    GoTo 666
                End If
                If candFiles2.Items.Count >= maxRecord2 Then
                    msgStr = "Max. number of " & maxRecord2 & " records reached." & Chr(13) & Chr(10)
                    reader.Close()
                    reader = Nothing
                    adaptor.SelectCommand.Dispose()
                    GoTo 666
                End If
                fileName = New ClassData.fileClassFileName(reader)
                ' Without realtime the SQL has already applied the criteria, so only includeFile
                ' is checked here.
                If Not realTimeCheck.Checked Then
                    If includeFile(fileName.getFileFullName) Then
                        candFiles2.Items.Add(fileName)
                    End If
                Else
                    If fitsize(fileName, realTimeCheck.Checked) And includeFile(fileName.getFileFullName) Then
                        candFiles2.Items.Add(fileName)
                    End If
                End If
                ' Progress is shown when the row's docId is a multiple of 2000, not after every
                ' 2000 rows.
                If reader.Item("docid") Mod 2000 = 0 Then
                    messageLabel.Text = "Search ... " & reader.Item("docId") & " ... found ... " & _
                    candFiles2.Items.Count
                    Application.DoEvents()
                End If
            End While
            reader.Close()
            reader = Nothing
            adaptor.SelectCommand.Dispose()
        End If

        'to add or replace current selection
666:
        ' Common end for finished, aborted and capped searches; msgStr carries the reason shown
        ' before the count.
        fixButtons(1)
        If candFiles2.Items.Count = 0 Then
            MsgBox(msgStr & "No files found.")
        Else
            x = MsgBox(msgStr & "Number of files Found: " & candFiles2.Items.Count & ". Continue?" _
                & Chr(13) & Chr(10) & "Yes to view files found Or No to restart search?", vbYesNo)

            ' No discards the results and leaves the form open for another search.
            If x = vbNo Then
                candFiles2.Items.Clear()
                Exit Sub
            End If

            ' Accumulate adds only files whose text is not already in currentSelection; otherwise
            ' the selection is replaced.
            If accumulateCheck.Checked Then
                For x = 0 To candFiles2.Items.Count - 1
                    If currentSelection.FindStringExact(candFiles2.Items.Item(x).ToString) < 0 Then
                        currentSelection.Items.Add(candFiles2.Items.Item(x))
                    End If
                    If x Mod 500 = 0 Then
                        messageLabel.Text = "Checking accumulate on existing ... " & x
                        Application.DoEvents()
                    End If
                Next
            Else
                currentSelection.Items.Clear()
                For x = 0 To candFiles2.Items.Count - 1
                    currentSelection.Items.Add(candFiles2.Items.Item(x))
                Next
            End If

            ' The free-text phrase is kept once in freeWords so previousButton can offer it later.
            If Len(freeKeyText.Text) > 0 Then
                If freeWords.FindStringExact(freeKeyText.Text) < 0 Then
                    freeWords.Items.Add(freeKeyText.Text)
                End If
            End If

            ' Marks where the current-selection view was opened from before this form closes and
            ' the next screen is shown.
            seeCurrentForm.setCallPoint(1)
            Me.Close()
            topForm.go25()
        End If
        adaptor.Dispose()
        Exit Sub
888:
        ' The reader may still be open if the failure came during a read.
        If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
        fixButtons(1)
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name() & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Loads each docId in a comma-wrapped list from tIndex and merges accepted files into
    ''' candFiles with scores. Returns True when the list is done and False on the limit, on abort
    ''' or on error, with messageString set for the first two.
    ''' </summary>
    Private Function keywordSearch2(ByRef docids As String, ByVal candFiles As ListBox, _
    ByVal atLeastOne As Boolean, ByRef atLeastOneOK As Boolean, ByRef messageString As String) As Boolean
        Dim fileObj As ClassData.fileClassFileName
        Dim k9 As Integer
        Dim X As String()
        Dim B As Integer
        Dim adaptor As OleDbDataAdapter
        Dim ds As DataSet
        Dim dr As DataRow
        adaptor = New OleDbDataAdapter()
        On Error GoTo 888
        ' Ids are converted with CInt, so the list is expected to hold only integers between its
        ' commas.
        X = Split(docids, ",")
        'do for each doc
        For k9 = 1 To UBound(X) - 1 'The first and last are empty after split.
            ds = New DataSet()
            adaptor.SelectCommand = New OleDbCommand("select * from tIndex where suppress=0 and docId=?", _
            con)
            ' Rows with suppress other than 0 return nothing and are silently skipped.
            adaptor.SelectCommand.Parameters.AddWithValue("@docId", CInt(X(k9)))
            adaptor.Fill(ds, "tIndex")
            If ds.Tables("tIndex").Rows.Count > 0 Then
                dr = ds.Tables("tIndex").Rows(0)
                ' The lookup is done before the filters so a file already present is found once.
                B = candFiles.FindStringExact(dr("fileFullName"))

                If Not includeFile(dr("fileFullName")) Then GoTo skip
                ' atLeastOneOK is the caller's validSearch; it is set True for each file passing
                ' includeFile and then replaced by the fitsize result when criteria apply.
                atLeastOneOK = True
                If atLeastOne Then 'need to be tested.
                    fileObj = New ClassData.fileClassFileName(dr)
                    atLeastOneOK = fitsize(fileObj, realTimeCheck.Checked)
                End If
                If Not atLeastOneOK Then GoTo skip
                fileObj = New ClassData.fileClassFileName(dr)
                ' Score 1 for a first hit; an existing entry gains a point, which is how Or mode
                ' ranks files matching several keywords.
                If B < 0 Then 'not found
                    fileObj.addScore(1)
                    ' The limit is checked before abort, so a search that is both capped and
                    ' cancelled reports the limit.
                    If candFiles.Items.Count >= maxRecord2 Then
                        messageString = "Max. number of:" & maxRecord2 & "reached." & Chr(13) & Chr(10)
                        ds.Dispose()
                        adaptor.SelectCommand.Dispose()
                        Return False
                    End If
                    If abort Then
                        messageString = "Search discontinued." & Chr(13) & Chr(10)
                        ds.Dispose()
                        adaptor.SelectCommand.Dispose()
                        Return False
                    End If
                    ' The progress check runs before the add, so it also fires on an empty list.
                    If candFiles.Items.Count Mod 500 = 0 Then
                        messageLabel.Text = "Search .. " & candFiles.Items.Count
                        Application.DoEvents()
                    End If
                    candFiles.Items.Add(fileObj)
                Else
                    fileObj = candFiles.Items.Item(B)
                    fileObj.addScore(1)
                End If
            End If

skip:
        Next
        ' The skip label falls through to the next docId, so filtered files leave the loop
        ' running.
        Return True
888:
        MsgBox(Err.Description)
        ' Nothing converts to False for a Boolean, so the caller treats an error like a stopped
        ' search.
        Return Nothing
    End Function
    ''' <summary>
    ''' Each date picker writes its chosen day into the matching text box through convertDate;
    ''' searchButton_Click checks that text with correctDate, and fitsize compares it.
    ''' </summary>
    Private Sub DateTimePicker1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp
        Dim selDate As Date

        selDate = DateTimePicker1.Value
        cDateText2.Text = datetimeObject.convertDate(selDate.Year, selDate.Month, selDate.Day)
    End Sub

    Private Sub DateTimePicker2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.CloseUp
        Dim selDate As Date

        selDate = DateTimePicker2.Value
        lMDText2.Text = datetimeObject.convertDate(selDate.Year, selDate.Month, selDate.Day)
    End Sub

    Private Sub DateTimePicker3_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker3.CloseUp
        Dim selDate As Date

        selDate = DateTimePicker3.Value
        lADText2.Text = datetimeObject.convertDate(selDate.Year, selDate.Month, selDate.Day)
    End Sub

    ''' <summary>
    ''' Tests one file against every checked date and size criterion. With realTime the values come
    ''' from the file on disk, otherwise from the indexed record; a missing file fails in realtime
    ''' mode.
    ''' </summary>
    Private Function fitsize(ByVal fileName As ClassData.fileClassFileName, ByVal realTime As Boolean) As Boolean
        Dim thisFile As FileInfo
        Dim filepath As String
        Dim creationT As Date
        Dim lastWriteT As Date
        Dim lastAccessT As Date
        Dim cBoxT As Double
        Dim lBoxT As Double
        Dim aBoxT As Double
        Dim lengthT As Double

        On Error GoTo 888

        ' The function starts as passing, and each failed criterion returns False at once.
        fitsize = True
        If realTime Then
            ' getFileFullName is taken as relative to ixnonorFilesDir.
            filepath = ixnonorFilesDir & fileName.getFileFullName
            ' getFileFullName is appended directly to ixnonorFilesDir, so the directory is
            ' expected to supply any separator.
            If File.Exists(filepath) Then
                thisFile = New FileInfo(filepath)
                creationT = thisFile.CreationTime
                cBoxT = datetimeObject.convertDateTime(creationT.Year, creationT.Month, creationT.Day, _
                creationT.Hour, creationT.Minute, creationT.Second)
                lastWriteT = thisFile.LastWriteTime
                lBoxT = datetimeObject.convertDateTime(lastWriteT.Year, lastWriteT.Month, lastWriteT.Day, _
                lastWriteT.Hour, lastWriteT.Minute, lastWriteT.Second)
                lastAccessT = thisFile.LastAccessTime
                aBoxT = datetimeObject.convertDateTime(lastAccessT.Year, lastAccessT.Month, lastAccessT.Day, _
                lastAccessT.Hour, lastAccessT.Minute, lastAccessT.Second)
                lengthT = thisFile.Length
            Else
                Return False
            End If
        Else
            ' Indexed times are already numbers in the same form convertDateTime produces.
            cBoxT = fileName.getCreationTime
            lBoxT = fileName.getlastWriteTime
            aBoxT = fileName.getlastAccessTime
            lengthT = fileName.getlength
        End If

        ' Combo index 0 keeps only files strictly before the chosen day; any other index keeps
        ' files on or after it. The same rule applies to the next two date blocks.
        If cDateCheck.Checked Then
            If cDateCombo1.SelectedIndex = 0 Then
                ' The text plus six zeros is converted to a number for the comparison, so
                ' non-numeric text raises an error and reaches 888.
                If cBoxT >= cDateText2.Text & "000000" Then
                    Return False
                End If
            Else
                If cBoxT < cDateText2.Text & "000000" Then
                    Return False
                End If
            End If
        End If

        If lMDCheck.Checked Then
            If lMDCombo1.SelectedIndex = 0 Then
                If lBoxT >= lMDText2.Text & "000000" Then
                    Return False
                End If
            Else
                If lBoxT < lMDText2.Text & "000000" Then
                    Return False
                End If
            End If
        End If
        If lADCheck.Checked Then
            If lADCombo1.SelectedIndex = 0 Then
                If aBoxT >= lADText2.Text & "000000" Then
                    Return False
                End If
            Else
                If aBoxT < lADText2.Text & "000000" Then
                    Return False
                End If
            End If
        End If
        ' Index 0 means smaller than the chosen kilobytes. Example: 100 gives 102400 bytes, so a
        ' 50000-byte file passes and a 102400-byte file is rejected.
        If sizeCheck.Checked Then
            If sizeCombo1.SelectedIndex = 0 Then
                If lengthT >= sizeCombo2.SelectedItem.ToString * 1024 Then
                    Return False
                End If
            Else
                If lengthT < sizeCombo2.SelectedItem.ToString * 1024 Then
                    Return False
                End If
            End If
        End If

        Return fitsize

888:

        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod().Name() & "::" & Err.Description)
        ' Nothing becomes False, so a file that raises an error is treated as not fitting.
        Return Nothing

    End Function

    ''' <summary>
    ''' Mode 0 locks the form for a search and mode 1 unlocks it; only top-level controls are
    ''' toggled, along with the menu.
    ''' </summary>
    Private Sub fixButtons(ByVal mode As Integer)
        Dim k As Integer
        If mode = 0 Then 'at start of search
            For k = 0 To Me.Controls.Count - 1
                Me.Controls(k).Enabled = False
            Next
            suppressMenu()
            messageLabel.Enabled = True
            messageLabel.Visible = True
            ' The progress label and Cancel are re-enabled after the blanket disable so the user
            ' can watch progress and stop the search.
            cancelSearchButton.Enabled = True
        Else 'at end of search
            For k = 0 To Me.Controls.Count - 1
                Me.Controls(k).Enabled = True
            Next
            unSuppressMenu()
            messageLabel.Text = ""
            cancelSearchButton.Enabled = False
            ' Resetting abort here means a Cancel click during one search cannot stop the next.
            abort = False
        End If
    End Sub

    ''' <summary>
    ''' Closes this form and returns to the main menu.
    ''' </summary>
    Private Sub exitButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
        topForm.showMainMenuForm()
    End Sub

End Class
