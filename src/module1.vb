' Holds the program's shared global state and the helpers that act on it: database connections,
' keyword and file lists, classifier tables, watch buffers, zoom flags and user rights. Keywords
' are read from tkeywords, where each keyword's document ids are kept as a comma-delimited docIds
' string that toverflow rows can continue. The watch path starts when transformWatchString parses
' the global watchString into entries. dissolveWatchString then opens each database listed in
' subDirectories and passes every entry to dissolveDirWatchString or dissolveFileWatchString,
' which rewrite or suppress tindex rows before watchString is emptied. Other helpers sort the
' parallel currentSelection list, build classifier controls from tables and tableValues, and look
' up a file type's handler DLL in the registry.
Imports System.Data.OleDb
Imports System.IO
Imports System.Management

Module Module1
    Public cnString As String


    ''' <summary>
    ''' Connection read by needToDissolve to fetch the watchTime column of the tDataBase row whose
    ''' databaseId is 1.
    ''' </summary>
    Public cnTop As OleDbConnection
    ''' <summary>
    ''' Connection used by the keyword, overflow and removal queries in this module (loadKeywords,
    ''' getOverflows, getDocIdBits, removeIdUpdate).
    ''' </summary>
    Public con As OleDbConnection
    ''' <summary>
    ''' Appended directly after "Jet OLEDB:Database " in the connection string built by
    ''' dissolveWatchString, so it must supply the rest of that property together with its value.
    ''' </summary>
    Public pwString As String
    Public os64 As Boolean
    ''' <summary>
    ''' When True, updateCurrentSelection cuts currentSelection down to maxRecord items and tells
    ''' the user.
    ''' </summary>
    Public evaluation As Boolean = False
    Public license As String
    Public client As String

    Public maxRecord As Integer = 100
    Public maxRecord2 As Integer = 100
    Public maxTable As Short = 10

    Public maxFileSize As Integer = 31457280
    Public displayMax As Integer = 31457280

    Public ixnonorColors() As Integer

    Public abstractN As Integer
    Public abstractIF As Integer



    Public defaultExt As Short


    Public externalFolderName As String = ""
    Public ixnonorFolderName As String = ""
    Public mySearchFolderName As String = ""
    Public mySearchExcludeFolderName As String = ""


    ''' <summary>
    ''' tables and tableValues are indexed in parallel by initialiseLabelsSub: tables(i) gives the
    ''' label and type, and tableValues(i).values gives the choices. Both are read from index 1
    ''' upward.
    ''' </summary>
    Public tables As List(Of ClassData.tableType)
    Public tableValues As List(Of ClassData.tableValue)
    ''' <summary>
    ''' Overwritten with tables(i) on each pass of initialiseLabelsSub, so after that call it holds
    ''' the last table.
    ''' </summary>
    Public table As ClassData.tableType
    Public tableValue As ClassData.tableValue

    Public database As ClassData.databaseClass
    Public freeWords As ListBox 'to be used for indexing and adding keywords. It is global so that it will not go out of existence when procedure completes
    Public displayFormat As Short
    Public mycomputerSearch As Short
    Public explorerOff As Integer
    Public fileSystemWatchers() As FileSystemWatcher
    Public dirSystemWatchers() As FileSystemWatcher 'not used. only filesystemwatchers used.

    Public ixnonorDir As ListBox 'this list contains ixnonor file list 
    Public ixnonorCombinedDir As ListBox
    ''' <summary>
    ''' dissolveWatchString casts every item to ClassData.databaseClass and opens the database under
    ''' database\&lt;getSubDirectory()&gt; for each one, so items must be database objects, not path
    ''' strings.
    ''' </summary>
    Public subDirectories As ListBox
    ''' <summary>
    ''' Every entry must be followed by "|", because transformWatchString never reads the piece
    ''' after the last separator. dissolveWatchString empties this string once all entries have been
    ''' applied to every database.
    ''' </summary>
    Public watchString As String 'To store data changing in the file system.
    Public reSizeObject As ClassReSize 'to be used in all forms for resizing so it is globally declared
    Public datetimeObject As ClassData.dateTimeClass 'to be used for detecting and updating last edit datetime changes in library files
    Public search As ClassSearch

    'must be initial and out of re-initialized in class modules 
    Public systemFileId As String
    ''' <summary>
    ''' Rebuilt from scratch by loadKeywords. Each item is a ClassData.keywordType built from a
    ''' tkeywords row.
    ''' </summary>
    Public keywords As ListBox
    ''' <summary>
    ''' loadKeywords overwrites this once per row read, so after a load it refers to the last
    ''' keyword added.
    ''' </summary>
    Public keyword As ClassData.keywordType 'note is passed as ByRef all around
    ''' <summary>
    ''' Names the folder under Application.StartupPath\database that logEvent writes its log file
    ''' into.
    ''' </summary>
    Public subDirectory As String
    Public extensions As ListBox
    ''' <summary>
    ''' getFiles removes the first occurrence of this root, matched without regard to case, from
    ''' each full path to produce the relative paths it stores.
    ''' </summary>
    Public ixnonorFilesDir As String 'reset only when selected from folder form
    ''' <summary>
    ''' getFiles overwrites this with the full path of every file it visits.
    ''' </summary>
    Public physicalFileName As String 'reset at physicalFileName
    Public zoomed As Boolean = False
    Public currentZoomSize As Single = 1.0
    Public previousZoomSize As Single = 1.0
    Public originalSizesLoaded As Boolean = False
    ''' <summary>
    ''' The label is made visible and Application.DoEvents runs before Sleep, so the message is
    ''' painted before the UI thread blocks. PauseTime is in seconds: a value of 2 sleeps for 2000
    ''' ms, after which the label is hidden again.
    ''' </summary>
    Public Sub PauseProg(ByVal messageLabel As Label, ByVal message As String, ByVal PauseTime As Long, Optional ByVal stay As Integer = 0)
        messageLabel.Text = message
        messageLabel.Visible = True
        Application.DoEvents()
        Threading.Thread.Sleep(PauseTime * 1000)
        messageLabel.Visible = False
    End Sub

    Public defaultIxnonorDir As String
    ''' <summary>
    ''' updateCurrentSelection assigns each currentSelection item to this in turn while it builds
    ''' the display strings.
    ''' </summary>
    Public doc As ClassData.fileClassFileName 'use when simply assigned to selected file etc. no dim new needed
    Public doc2 As ClassData.fileClassFileName
    ''' <summary>
    ''' Holds the ClassData.fileClassFileName objects behind the strings shown in a file list box.
    ''' removeDoc and sortListDoc treat item n here as item n of that list box.
    ''' </summary>
    Public currentSelection As ListBox
    Public externalSelection As ListBox
    Public userId As Integer 'Id for use in later updating after successful logging
    ''' <summary>
    ''' dissolveWatchString compares each database's id with this value, and only changes in the
    ''' matching database are added to the report text.
    ''' </summary>
    Public currentDatabaseId As Integer
    ''' <summary>
    ''' Comma-separated list of directory prefixes used by includeFile. When it is empty, every file
    ''' is included. The first and last pieces are skipped, so the form is ",C:\A\,D:\B\,".
    ''' </summary>
    Public restrictedTo As String
    ''' <summary>
    ''' Read by unSuppressMenu: a value below 2 enables indexing and maintenance, and a value of 1
    ''' disables user maintenance and directory setup.
    ''' </summary>
    Public userType As Integer
    Public currentDatabaseName As String
    Public tableLoaded As Boolean

    ''' <summary>
    ''' Worked values: userType 0 enables every item. userType 1 enables indexing and maintenance
    ''' but disables users and directories. userType 2 enables users and directories but leaves
    ''' indexing and maintenance as they were. The last two items are set from userType each time,
    ''' even when they are already enabled.
    ''' </summary>
    Public Sub unSuppressMenu()
        With TopForm
            .HomeToolStripMenuItem.Enabled = True
            .gsToolStripMenuItem.Enabled = True
            .sSearchToolStripMenuItem.Enabled = True
            If userType < 2 Then TopForm.indexDocsToolStripMenuItem.Enabled = True
            If userType < 2 Then .MaintainItem.Enabled = True
            .MaintainUsersToolStripMenuItem.Enabled = userType <> 1
            .SpecifyDirectoriesToolStripMenuItem.Enabled = userType <> 1
            .ZoomToolStripMenuItem.Enabled = True
            .HelpToolStripMenuItem.Enabled = True
            .mmToolStripMenuItem.Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' MaintainUsers and SpecifyDirectories are not changed here; only unSuppressMenu sets them.
    ''' </summary>
    Public Sub suppressMenu()
        With TopForm
            .HomeToolStripMenuItem.Enabled = False
            .gsToolStripMenuItem.Enabled = False
            .sSearchToolStripMenuItem.Enabled = False
            .indexDocsToolStripMenuItem.Enabled = False
            .MaintainItem.Enabled = False
            .ZoomToolStripMenuItem.Enabled = False
            .HelpToolStripMenuItem.Enabled = False
            .mmToolStripMenuItem.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' mode 1 loads keywords that have a non-empty docIds; mode 2 loads every keyword; mode 3 loads
    ''' keywords whose docIds contains docId. Any other mode loads every keyword. Mode 4 also
    ''' attaches a BitArray of the keyword's document ids, and mode 0 attaches a one-bit array. Any
    ''' error shows a message box and ends the load.
    ''' </summary>
    Public Sub loadKeywords(ByVal mode As Short, Optional ByVal docId As Integer = 0)
        Dim daKeys As New OleDbDataAdapter
        On Error GoTo 888
        Dim dbits As BitArray
        ' A new ListBox replaces the old one, so references taken earlier keep the previous list,
        ' unchanged.
        keywords = Nothing
        keywords = New ListBox
        Dim strCriteria As String
        If mode = 1 Then
            daKeys.SelectCommand = New OleDbCommand("SELECT * FROM tkeywords where keywordId >= 0 and docIds not like '' order by keyword ", con)
        ElseIf mode = 2 Then
            daKeys.SelectCommand = New OleDbCommand("SELECT * FROM tkeywords where keywordId >= 0 order by keyword", con)
        ElseIf mode = 3 Then
            ' The commas on both sides match only whole ids: docId 7 gives '%,7,%', which matches
            ' ",3,7,12," but not ",17,".
            strCriteria = " '%," & docId & ",%' "
            daKeys.SelectCommand = New OleDbCommand("SELECT * FROM tkeywords where keywordId >= 0 and docIds like " & strCriteria, con)
        Else
            daKeys.SelectCommand = New OleDbCommand("SELECT * FROM tkeywords where keywordId >= 0 order by keyword", con)
            keywords.Items.Clear()
        End If
        Dim ibits As New BitArray(1) 'just to make compiler right
        Dim myString As String
        keywords.Items.Clear()
        Dim drKeys As OleDbDataReader = daKeys.SelectCommand.ExecuteReader()
        Do While drKeys.Read
            keyword = New ClassData.keywordType(drKeys("keyword"), drKeys("keywordId"))
            keywords.Items.Add(keyword)
            ' A fresh array is created for every row, so keywords never share a BitArray. For mode
            ' 4, bits are set on that array after it has been handed to setDocIdBits.
            ibits = New BitArray(1)
            If mode = 4 Then
                myString = Trim(drKeys("docIds"))
                If drKeys("overflow") = 1 Then
                    ' The overflow rows continue docIds, as in getDocIdBits.
                    myString = myString & getOverflows(drKeys("keywordId"))
                End If
                keyword.setDocIdBits(ibits)
                If Len(myString) > 0 Then
                    Dim strings As String() = Split(myString, ",")
                    ' The leading and trailing commas leave empty first and last pieces, so the
                    ' loop runs from 1 to UBound - 1. For ",3,7," the pieces are "", "3", "7", "",
                    ' so only 3 and 7 are read. The array grows to xid + 1: reading 7 from length
                    ' 1 makes the length 8 and sets bit 7.
                    For i As Integer = 1 To UBound(strings) - 1
                        Dim xid As Integer = Val(strings(i))
                        If xid > ibits.Length - 1 Then
                            ibits.Length = xid + 1
                        End If
                        ibits.Set(xid, True)
                    Next
                End If
            End If
            ' Mode 0 gives each keyword a one-bit array with its bit cleared.
            If mode = 0 Then
                keyword.setDocIdBits(ibits)
            End If


        Loop
        drKeys.Close()
        drKeys = Nothing
        daKeys.Dispose()
        Exit Sub
888:
        MsgBox("Module 1:Load Keywords::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Clears currentFiles and refills it with getDisplayString(selectedDisplayIndex) for each
    ''' currentSelection item in order, which keeps the two lists parallel. Example of the
    ''' evaluation limit: with 150 items and maxRecord 100, items 149 down to 100 are removed from
    ''' the end before the refill.
    ''' </summary>
    Public Sub updateCurrentSelection(ByRef currentFiles As ListBox, ByVal selectedDisplayIndex As Integer)

        On Error GoTo 888
        currentFiles.Items.Clear()
        If evaluation And currentSelection.Items.Count > maxRecord Then
            MsgBox("Sorry, Evaluation Copy has a limit of " & maxRecord & " file names only. Only the first " & maxRecord & " file names are kept.")
            While currentSelection.Items.Count > maxRecord
                currentSelection.Items.RemoveAt(currentSelection.Items.Count - 1)
            End While
        End If
        For i As Integer = 0 To currentSelection.Items.Count - 1
            doc = currentSelection.Items(i) 'doc is global in Module1 as temp variabe used to collect items from current library
            currentFiles.Items.Add(doc.getDisplayString(selectedDisplayIndex))
        Next
        Exit Sub
888:
        MsgBox("Module1:UpdateCurrentSelection::" & Err.Description)

    End Sub

    ''' <summary>
    ''' buildnumber is a Single, and each Case string is converted to a number for the comparison,
    ''' so 12 matches "12.0" and returns "2007". Values without a case, such as 13 or 15, fall
    ''' through to "Not able to get". The result is returned as an Object holding a String.
    ''' </summary>
    Public Function getWordversion(ByVal buildnumber As Single)
        Select Case buildnumber
            Case "7.0"
                getWordversion = "97"
            Case "8.0"
                getWordversion = "98"
            Case "9.0"
                getWordversion = "2000"
            Case "10.0"
                getWordversion = "2002"
            Case "11.0"
                getWordversion = "2003"
            Case "12.0"
                getWordversion = "2007"
            Case "14.0"
                getWordversion = "2010"
            Case Else
                getWordversion = "Not able to get"
        End Select
    End Function

    ''' <summary>
    ''' Accepts only ASCII 97 to 122, the lowercase letters a to z. "word" gives True, while "Word"
    ''' (W is 87), "a1" and "" give False.
    ''' </summary>
    Public Function IsAlphabetic(ByVal x As String) As Boolean
        If Len(x) = 0 Then Return False
        For i As Integer = 0 To Len(x) - 1
            If Asc(x(i)) < 97 Or Asc(x(i)) > 122 Then
                Return False
            End If
        Next
        Return True

    End Function
    ''' <summary>
    ''' Accepts lowercase a to z (97 to 122) and digits 0 to 9 (48 to 57). "abc123" gives True,
    ''' while "ABC", "a-b" and "" give False.
    ''' </summary>
    Public Function IsAlphaNumeric(ByVal x As String) As Boolean
        If Len(x) = 0 Then Return False
        For i As Integer = 0 To Len(x) - 1
            If Not ((Asc(x(i)) >= 97 And Asc(x(i)) <= 122) Or (Asc(x(i)) >= 48 And Asc(x(i)) <= 57)) Then
                Return False
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' mode 1 overwrites the log file with stringx alone. Any other mode appends a separator line,
    ''' a "Log Date:" line holding Now() and then stringx. The folder database\&lt;subDirectory&gt;
    ''' must already exist, or the error goes to the message box.
    ''' </summary>
    Public Sub logEvent(ByVal stringx As String, Optional ByVal mode As Integer = 0) 'mode = 1 to start
        On Error GoTo 888

        Dim filex As StreamWriter
        Dim outFileName As String
        outFileName = Application.StartupPath & "\database\" & subDirectory & "\IxnonorLogFile.txt"
        If mode = 1 Then
            filex = New StreamWriter(outFileName, False)
            filex.WriteLine(stringx)
        Else
            filex = New StreamWriter(outFileName, True) 'append to exist file
            filex.WriteLine("--------------------------")
            filex.WriteLine("Log Date: " & Now())
            filex.WriteLine(stringx)
        End If
        filex.Close()
        Exit Sub
888:
        MsgBox("Module1:LogEvent:: " & Err.Description)
    End Sub

    ''' <summary>
    ''' Clears Panel1 and, for each table from index 1, stacks a check box labelled with the table's
    ''' label, followed by value controls that depend on its type. Type 1 gets a drop-down list.
    ''' Type 2 gets a multi-select list box, a "+" button and an Or/And combo. Any other type gets a
    ''' from text box, a " To " label and a to text box. Positions and sizes are copied from the
    ''' passed template controls, and every new input control starts disabled.
    ''' </summary>
    Public Sub initialiseLabelsSub(ByRef classifiercheckBox As CheckBox, _
        ByRef classifierValueCombo As ComboBox, _
        ByRef ListBox1 As ListBox, _
        ByRef Panel1 As Panel, _
        ByRef classifiercheckBoxes() As CheckBox, _
        ByRef classifierValues() As Object, _
        Optional ByRef classifierValues2() As Object = Nothing, _
        Optional ByRef toLabel As Label = Nothing, _
        Optional ByRef classifierExpands() As Button = Nothing, _
        Optional ByRef classifierOrCombos() As ComboBox = Nothing)


        On Error GoTo 888

        Dim topx, left, width, height As Integer
        Dim toLabels() As Label
        Dim ctop, cleft, cwidth, cheight As Integer
        Dim ltop, lwidth, lheight, listWidth, listHeight As Integer
        Dim sep As Integer
        Panel1.Controls.Clear()
        ' Every array is sized to tables.Count so that slot i lines up with tables(i). Slot 0 is
        ' left Nothing because the loop starts at 1.
        ReDim classifiercheckBoxes(0 To tables.Count - 1)
        ReDim classifierValues(0 To tables.Count - 1)
        ReDim classifierValues2(0 To tables.Count - 1)
        ReDim toLabels(0 To tables.Count - 1)
        ReDim classifierExpands(0 To tables.Count - 1)
        ReDim classifierOrCombos(0 To tables.Count - 1)

        ctop = classifiercheckBox.Top
        cleft = classifiercheckBox.Left
        cwidth = classifiercheckBox.Width
        cheight = classifiercheckBox.Height
        ' Despite its name, ltop holds the template combo's Left, and every value control is
        ' placed at that x.
        ltop = classifierValueCombo.Left
        lwidth = classifierValueCombo.Width
        lheight = classifierValueCombo.Height
        listWidth = ListBox1.Width
        listHeight = ListBox1.Height
        ' Pixel gap added after each table's group of controls.
        sep = 7


        For i As Integer = 1 To tables.Count - 1
            classifiercheckBoxes(i) = New CheckBox()
            classifiercheckBoxes(i).Name = "CheckBoxA" & i
            classifiercheckBoxes(i).Visible = True
            classifiercheckBoxes(i).Top = ctop
            classifiercheckBoxes(i).Left = cleft
            classifiercheckBoxes(i).Width = cwidth
            classifiercheckBoxes(i).Height = cheight
            table = tables(i)
            classifiercheckBoxes(i).Text = table.getTableLabel()

            Panel1.Controls.Add(classifiercheckBoxes(i))
            ' Type 2 tables get the "+" button and the Or/And combo on the same row as the check
            ' box. The button is cwidth + 1 to its right, and the combo is 1 pixel past the
            ' button's 20-pixel width.
            If table.getTableType = 2 Then 'multivalued selection
                classifierExpands(i) = New Button
                classifierExpands(i).Name = "EButton" & i
                classifierExpands(i).Enabled = False
                classifierExpands(i).Text = "+"
                classifierExpands(i).Top = ctop
                classifierExpands(i).Left = cleft + cwidth + 1
                classifierExpands(i).Width = 20
                classifierExpands(i).Height = cheight
                classifierOrCombos(i) = New ComboBox
                classifierOrCombos(i).Name = "orCombo" & i
                classifierOrCombos(i).Font = New Font("Times New Roman", 9)
                classifierOrCombos(i).Enabled = False
                classifierOrCombos(i).Items.Add("Or")
                classifierOrCombos(i).Items.Add("And")
                classifierOrCombos(i).SelectedIndex = 0
                classifierOrCombos(i).Top = ctop
                classifierOrCombos(i).Left = classifierExpands(i).Left + classifierExpands(i).Width + 1
                classifierOrCombos(i).Width = 45
                classifierOrCombos(i).Height = cheight
                'values are only populated as value boxes are populated as classifiers are checked 
                Panel1.Controls.Add(classifierExpands(i))
                Panel1.Controls.Add(classifierOrCombos(i))
            End If
            ' ctop moves down one row at a time. Example: a check box at Top 10 with height 20 and
            ' a combo with height 21 put a type 1 table's combo at 30, and the next check box at
            ' 30 + 21 + 7 = 58.
            ctop += cheight

            If table.getTableType() = 1 Then 'create combobox for tables with code and table values
                classifierValues(i) = New ComboBox
                classifierValues(i).Name = "value" & i
                classifierValues(i).Visible = True
                classifierValues(i).Top = ctop
                classifierValues(i).Left = ltop
                classifierValues(i).Height = lheight
                classifierValues(i).Width = lwidth
                classifierValues(i).enabled = False
                classifierValues(i).dropdownstyle = ComboBoxStyle.DropDownList
                ' Every item's indexName is added, and then item 0 is selected, so a type 1 or
                ' type 2 table needs at least one value for the rest of the panel to be built.
                For j As Integer = 0 To UBound(tableValues(i).values)
                    classifierValues(i).Items.Add(tableValues(i).values(j).indexName)
                Next
                classifierValues(i).SelectedIndex = 0
                Panel1.Controls.Add(classifierValues(i))
                ctop += lheight
            ElseIf table.getTableType() = 2 Then 'create listbox for multivalued table values
                classifierValues(i) = New ListBox()
                classifierValues(i).Name = "Value" & i
                classifierValues(i).Top = ctop
                classifierValues(i).Left = ltop
                classifierValues(i).Visible = True
                classifierValues(i).Width = listWidth
                classifierValues(i).Height = listHeight
                classifierValues(i).enabled = False
                classifierValues(i).ScrollAlwaysVisible = True
                classifierValues(i).SelectionMode = SelectionMode.MultiSimple

                For j As Integer = 0 To UBound(tableValues(i).values)
                    classifierValues(i).Items.Add(tableValues(i).values(j).indexName)
                Next
                classifierValues(i).SelectedIndex = 0
                Panel1.Controls.Add(classifierValues(i))
                ctop += listHeight
            Else
                ' The range pair sits on one row. With ltop 100, the first box spans 100 to 165,
                ' the label starts at 166 with width 35, and the second box is moved from ltop to
                ' 166 + 35 + 1 = 202.
                classifierValues(i) = New TextBox()
                classifierValues(i).Top = ctop
                classifierValues(i).Name = "Value" & i
                classifierValues(i).Visible = True
                classifierValues(i).Width = 65
                classifierValues(i).Left = ltop
                classifierValues(i).Height = lheight
                classifierValues(i).enabled = False 'activated in userrights module
                Panel1.Controls.Add(classifierValues(i))
                toLabels(i) = New Label()
                toLabels(i).Top = ctop
                toLabels(i).Name = "LabelA" & i
                toLabels(i).Visible = True
                toLabels(i).Text = " To "
                toLabels(i).Left = ltop + classifierValues(i).Width() + 1
                toLabels(i).Width = 35
                classifierValues2(i) = New TextBox
                classifierValues2(i).Top = ctop
                classifierValues2(i).Left = ltop
                classifierValues2(i).Height = lheight
                classifierValues2(i).Name = "Value2" & i
                classifierValues2(i).Visible = True
                classifierValues2(i).Width = 65
                classifierValues2(i).enabled = False
                classifierValues2(i).Left = toLabels(i).Left + toLabels(i).Width + 1
                classifierValues2(i).Height = lheight
                Panel1.Controls.Add(toLabels(i))
                Panel1.Controls.Add(classifierValues2(i))
                ctop += lheight
            End If

            ctop += sep
        Next
        Exit Sub

888:
        MsgBox("Module1 :InitiLabels::" & Err.Description)
    End Sub

    ''' <summary>
    ''' This is a case-insensitive containment test, not a prefix test. The root may appear anywhere
    ''' in dirName. Both are compared in the system's separator, which FileInfo.DirectoryName gives.
    ''' </summary>
    Public Function withInScope(ByVal dirName As String, ByRef db As ClassData.databaseClass) As Boolean
        ' Example: dirName "C:\Docs\Sub\" and root "c:\docs\" become "C:\DOCS\SUB\" and
        ' "C:\DOCS\", and InStr finds the root at position 1, so the result is True. A root found
        ' at any position also gives True.
        Dim sep As Char = IO.Path.DirectorySeparatorChar
        If InStr(UCase(Replace(dirName, "\", sep)), UCase(Replace(db.getIxnonorFilesDir(), "\", sep))) > 0 Then
            Return True
        End If
        Return False 'if none is satisfied

    End Function


    ''' <summary>
    ''' Turns the raw watchString into a list of actions. Entries are separated by "|" and their
    ''' fields by ChrW(30), and the last field of each entry is a time value. Only entries newer
    ''' than watchTime are kept. A delete and a create of the same kind with the same time value, next
    ''' to each other in either order, are merged into one "Moved" entry.
    ''' </summary>
    Private Sub transformWatchString(ByRef watchList As ListBox, ByVal watchTime As Double)
        Dim watchString1 As String = ""
        Dim newItemString As String = ""
        On Error GoTo 888
        Dim members As String()
        Dim prevItemString, currentItemString As String
        members = Split(watchString, "|")
        watchList.Items.Clear()
        ' Stops at UBound - 1, so the piece after the last "|" is never read. This also guarantees
        ' that members(i + 1) exists in the look-ahead below.
        For i As Integer = 0 To UBound(members) - 1
            Dim m2 As String() = Split(members(i), chrw(30))
            ' The last field is a string compared with the Double watchTime, so it is converted to
            ' a number. Entries at or before watchTime are dropped.
            If m2(UBound(m2)) > watchTime Then
                newItemString = members(i)
                ' Only an entry identical to the last one kept is skipped, so duplicates are
                ' dropped only when they are adjacent.
                If newItemString <> watchString1 Then
                    watchString1 = newItemString
                    Select Case UCase(Trim(m2(0)))
                        Case "DIR-RENAMED", "FILE-RENAMED"
                            watchList.Items.Add(members(i))
                        Case "DIR-DELETED", "FILE-DELETED"
                            Dim curitem As String = Trim(m2(UBound(m2)))
                            Dim itemMatchesPrev As Boolean = False
                            ' A delete is merged only with the entry right after it, and only if
                            ' that entry is a create of the same kind with the same time value.
                            ' Otherwise the delete is kept as it stands.
                            If (i + 1) <= UBound(members) Then
                                Dim nm As String() = Split(members(i + 1), chrw(30))
                                Dim prevItem As String
                                If (UCase(Trim(nm(0))) = "DIR-CREATED") And nm(UBound(nm)) = curitem Then
                                    itemMatchesPrev = True
                                    ' The merged entry's fields are: kind, old fields 1 and 2, "
                                    ' To ", new fields 1 and 2. This is why the dissolve routines
                                    ' read the old path at index 1 and the new path at index 4.
                                    prevItem = "DIR-Moved " + chrw(30) + m2(1) + chrw(30) + m2(2) + chrw(30) + " To " + chrw(30) + nm(1) + chrw(30) + nm(2)
                                    watchList.Items.Add(prevItem)
                                    ' Moves the loop counter past the create entry that has just
                                    ' been merged, so it is not handled a second time.
                                    i += 1
                                ElseIf (UCase(Trim(nm(0))) = "FILE-CREATED") And nm(UBound(nm)) = curitem Then
                                    itemMatchesPrev = True
                                    prevItem = "FILE-Moved " + chrw(30) + m2(1) + chrw(30) + m2(2) + chrw(30) + " To " + chrw(30) + nm(1) + chrw(30) + nm(2)
                                    watchList.Items.Add(prevItem)
                                    i += 1
                                End If
                            End If
                            If Not itemMatchesPrev Then
                                watchList.Items.Add(members(i))
                            End If
                        Case "DIR-CREATED", "FILE-CREATED"
                            ' Mono reports a move as created (new path) then deleted (old path);
                            ' that pair is merged into the same Moved entry.
                            Dim kind As String = Split(UCase(Trim(m2(0))), "-")(0)
                            Dim nd As String() = Split(members(i + 1), chrw(30))
                            If UCase(Trim(nd(0))) = kind & "-DELETED" And nd(UBound(nd)) = Trim(m2(UBound(m2))) Then
                                ' In this order the following delete gives the old path and the
                                ' current create gives the new path, so the merged entry has the
                                ' same layout as one made from a delete followed by a create.
                                watchList.Items.Add(kind & "-Moved " + chrw(30) + nd(1) + chrw(30) + nd(2) + chrw(30) + " To " + chrw(30) + m2(1) + chrw(30) + m2(2))
                                i += 1
                            Else
                                watchList.Items.Add(members(i))
                            End If
                    End Select
                End If
            End If
        Next
        Exit Sub
888:
        MsgBox("Module1:TransformWatchString::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Returns an empty string at once when watchString is empty. Otherwise the entries are applied
    ''' and currentSelection is emptied, so the caller must rebuild any list shown from it.
    ''' </summary>
    Public Function updateWatchStrings(ByVal watchTime As Double) As String
        Dim reportString As String = ""
        On Error GoTo 888
        Dim wl As New ListBox
        If Len(watchString) > 0 Then
            dissolveWatchString(wl, reportString, watchTime)
            currentSelection.Items.Clear()
        End If
        Return reportString
888:
        MsgBox("Module 1:" & Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Function

    ''' <summary>
    ''' Applies the whole parsed watch list to each database in subDirectories, one after another.
    ''' Each database judges scope against its own root through withInScope. Only the current
    ''' database adds lines to reportString. When no entry is newer than watchTime, the report says
    ''' so and watchString is left as it is.
    ''' </summary>
    Public Sub dissolveWatchString(ByRef watchlist As ListBox, ByRef reportString As String, ByVal watchTime As Double)
        On Error GoTo 888
        Dim i, j, len, lenO, lenN1, lenN, n, t As Integer
        i = 0

        Dim dbVar As ClassData.databaseClass
        Dim cn As OleDbConnection
        Dim stringx As String

        If watchlist Is Nothing Then
            watchlist = New ListBox
        End If
        transformWatchString(watchlist, watchTime)
        If watchlist.Items.Count = 0 Then
            reportString = "File movements already updated."
            Exit Sub
        End If
        For n = 0 To (subDirectories.Items.Count - 1)
            dbVar = subDirectories.Items(n)
            Dim curDb As Boolean
            If dbVar.getDatabaseId() = currentDatabaseId Then
                curDb = True
            Else
                curDb = False
            End If
            stringx = dbVar.getSubDirectory()
            cn = New OleDbConnection
            stringx = Application.StartupPath & "\database\" & stringx & "\ixnonor.accdb "
            ' Opens the database file with the ACE OLE DB provider in Share Deny None mode, with
            ' pwString completing the database password property.
            cn.ConnectionString = "Provider = Microsoft.ACE.OLEDB.12.0; Data Source = " & stringx & ";Mode=Share Deny None; Jet OLEDB:Database " & pwString
            cn.Open()
            For i = 0 To (watchlist.Items.Count - 1)
                stringx = watchlist.Items(i)
                ' Entries that begin with "DIR-" (in any case) go to the directory handler and all
                ' others to the file handler. The index i is passed so that a handler can look
                ' ahead at later entries.
                If InStr(UCase(stringx), "DIR-") = 1 Then
                    dissolveDirWatchString(stringx, reportString, i, watchlist, curDb, cn, dbVar)
                Else
                    dissolveFileWatchString(stringx, reportString, i, watchlist, curDb, cn, dbVar)
                End If
            Next
            cn.Close()
        Next
        ' watchString is emptied only after every database has been processed.
        watchString = ""
        watchlist.Items.Clear()
        Exit Sub
888:
        MsgBox("Module: DissolveWatchString::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Handles one directory entry. For a rename or move with both ends in scope and the new
    ''' directory present, it rewrites the stored paths. If the new directory is gone, it chains the
    ''' entry into a later one. A move out of the root sets suppress to 1 and a move in sets it to
    ''' 0. A create sets suppress to 0 and a delete sets it to 1 for every row under the directory.
    ''' </summary>
    Public Sub dissolveDirWatchString(ByRef stringx As String, ByRef reportString As String, ByVal currentWatch As Integer, ByRef watchlist As ListBox, ByVal currentSub As Boolean, ByRef cnfix As OleDbConnection, ByRef db As ClassData.databaseClass)
        Dim daIndex As New OleDbDataAdapter
        On Error GoTo 888

        Dim members As String()
        members = Split(stringx, chrw(30))
        Dim dirO, dirDeleted, dirN, dirCreated As String
        Dim inScopeO, inScopeN As Boolean
        If UCase(Trim(members(0))) = "DIR-RENAMED" Or UCase(Trim(members(0))) = "DIR-MOVED" Then
            ' A trailing "\" is added so that the prefix "A\%" matches rows under folder A but not
            ' under a sibling such as "AB".
            dirO = members(1) & "\"  'Original directory which has been renamed or moved
            dirN = members(4) & "\"
            dirDeleted = members(2)
            dirCreated = members(5)
            inScopeO = withInScope(dirO, db)
            inScopeN = withInScope(dirN, db)
            Dim dirDeleted1 As Boolean = False
            If inScopeO And inScopeN Then
                If Directory.Exists(dirN) Then      'if created move is inScope
                    dirDeleted1 = True
                    Dim DirO1, DirN1 As String
                    ' Removes the root, ignoring case, to get tindex's relative form. With root
                    ' "C:\Lib\", the path "C:\Lib\A\" becomes "A\". Here every occurrence is
                    ' removed, while the other branches remove only the first.
                    DirO1 = Replace(dirO, db.getIxnonorFilesDir(), "", 1, -1, CompareMethod.Text)
                    DirN1 = Replace(dirN, db.getIxnonorFilesDir(), "", 1, -1, CompareMethod.Text)
                    ' The old relative directory plus "%" selects every row stored under it. The
                    ' value is passed as a parameter through pathQuery.
                    daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName like ? ", DirO1 & "%", cnfix)
                    Dim dsTemp As New DataSet
                    daIndex.Fill(dsTemp, "tIndex")
                    ' The command builder generates the UPDATE that daIndex.Update uses from the
                    ' SELECT *, so the rows edited below can be written back.
                    Dim t1 As New OleDbCommandBuilder(daIndex)
                    Dim daIndex1 As New OleDbDataAdapter
                    daIndex1.SelectCommand = pathQuery("select * from tindex where fileFullName like ? ", DirN1 & "%", cnfix)
                    Dim drIndex1 As OleDbDataReader = daIndex1.SelectCommand.ExecuteReader()
                    ' Paths are rewritten only when no row is yet stored under the new prefix, so
                    ' no row ends up stored twice.
                    If Not drIndex1.HasRows Then
                        For Each row As DataRow In dsTemp.Tables("tIndex").Rows
                            Dim stringR, stringP As String
                            stringR = row("fileFullName")
                            ' Both strings get the same "c:\" prefix, so InStr = 1 is a prefix
                            ' test. Example: the row "A\x.doc" with DirO1 "A\" gives "c:\A\x.doc",
                            ' which starts with "c:\A\", and the first "A\" is replaced to give
                            ' "B\x.doc".
                            stringP = "c:\" & row("fileFullName")
                            Dim stringDirO1 As String = "c:\" & DirO1
                            If InStr(UCase(stringP), UCase(stringDirO1)) = 1 Then
                                stringR = Replace(stringR, DirO1, DirN1, 1, 1, CompareMethod.Text)
                                row("fileFullName") = stringR
                            End If
                        Next
                    End If
                    daIndex.Update(dsTemp, "tIndex")
                    dsTemp.Dispose()
                    daIndex.SelectCommand.Dispose()
                    drIndex1.Close()
                    drIndex1 = Nothing
                    daIndex1.Dispose()
                    If currentSub Then
                        reportString = reportString & dirO & " Renamed/Moved to " & dirN & vbCrLf
                    End If
                Else
                    dirDeleted1 = False
                    ' The new directory no longer exists, so it was renamed again later. The first
                    ' later entry whose old path equals dirN gets its old path set to this entry's
                    ' old path. Example: A→B followed by B→C becomes A→C, and the later entry
                    ' performs the database rewrite.
                    Dim m As Integer = currentWatch + 1
                    While m <= watchlist.Items.Count - 1 And Not dirDeleted1
                        Dim member As String() = Split(watchlist.Items(m), chrw(30))
                        ' This match is an exact, case-sensitive comparison of the full path plus
                        ' "\".
                        If member(1) & "\" = dirN Then
                            member(1) = members(1)
                            stringx = member(0)
                            For j As Integer = 1 To UBound(member)
                                stringx = stringx & chrw(30) & member(j)
                            Next
                            watchlist.Items(m) = stringx
                            dirDeleted1 = True
                        Else
                            m += 1
                        End If
                    End While
                End If
            ElseIf inScopeO Then
                dirO = members(1) & "\"
                Dim dirO1, dirN1 As String
                dirO1 = Replace(dirO, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                dirN1 = Replace(dirN, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                daIndex.SelectCommand = pathQuery("select docId, suppress from tindex where fileFullName like ? ", dirO1 & "%", cnfix)
                Dim dsIndex As New DataSet
                daIndex.Fill(dsIndex, "tIndex")
                Dim t As New OleDbCommandBuilder(daIndex)
                For Each row As DataRow In dsIndex.Tables("tIndex").Rows
                    row("suppress") = 1
                Next
                daIndex.Update(dsIndex, "tIndex")
                dsIndex.Dispose()
                If currentSub Then
                    reportString = reportString & dirO & " Renamed/Moved to " & dirN & vbCrLf
                End If
            ElseIf inScopeN Then
                dirO = members(1) & "\"
                Dim dirO1, dirN1 As String
                dirO1 = Replace(dirO, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                dirN1 = Replace(dirN, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName like ? ", dirO1 & "%", cnfix)
                Dim dsIndex As New DataSet
                daIndex.Fill(dsIndex, "tIndex")
                Dim t As New OleDbCommandBuilder(daIndex)
                For Each row As DataRow In dsIndex.Tables("tIndex").Rows
                    row("suppress") = 0
                Next
                daIndex.Update(dsIndex, "tIndex")
                dsIndex.Dispose()
                If currentSub Then
                    reportString = reportString & dirO & " Renamed/Moved to " & dirN & vbCrLf
                End If
            End If
        ElseIf UCase(Trim(members(0))) = "DIR-CREATED" Then
            dirN = members(1) & "\"   'directory created
            If withInScope(dirN, db) Then
                Dim dirN1 As String
                dirN1 = Replace(dirN, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName like ? ", dirN1 & "%", cnfix)
                Dim dsIndex As New DataSet
                daIndex.Fill(dsIndex, "tIndex")
                Dim t As New OleDbCommandBuilder(daIndex)
                For Each row As DataRow In dsIndex.Tables("tIndex").Rows
                    row("suppress") = 0
                Next
                daIndex.Update(dsIndex, "tIndex")
                dsIndex.Dispose()
                If (currentSub) Then
                    reportString = reportString & dirN & " Created or Moved from outside Ixnonor. " & vbCrLf
                End If
            End If
        ElseIf UCase(Trim(members(0))) = "DIR-DELETED" Then
            dirDeleted = members(1) & "\"     'deleted dir.
            Dim dirDeleted1 As String
            dirDeleted1 = Replace(dirDeleted, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)

            If withInScope(dirDeleted, db) Then
                daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName like ? ", dirDeleted1 & "%", cnfix)
                Dim dsIndex As New DataSet
                daIndex.Fill(dsIndex, "tIndex")
                Dim t As New OleDbCommandBuilder(daIndex)
                For Each row As DataRow In dsIndex.Tables("tIndex").Rows
                    row("suppress") = 1
                Next
                daIndex.Update(dsIndex, "tIndex")
                dsIndex.Dispose()
                If (currentSub) Then
                    reportString = reportString & dirDeleted & " Deleted or Moved outside Ixnonor. " & vbCrLf
                End If
            End If
        End If
        daIndex.Dispose()
        Exit Sub
888:
        MsgBox("Module1:DissolveDirWatchString::" & Err.Description)


    End Sub
    ''' <summary>
    ''' Handles one file entry, using the same scheme as the directory handler but with exact
    ''' fileFullName matches. Scope is judged on the parent directory of members(1), which is the
    ''' old path for renames and moves and the only path for creates and deletes.
    ''' </summary>
    Public Sub dissolveFileWatchString(ByRef stringx As String, ByRef reportString As String, ByVal currentWatch As Integer, ByRef watchlist As ListBox, ByVal currentSub As Boolean, ByRef cnfix As OleDbConnection, ByRef db As ClassData.databaseClass)
        Dim daIndex As New OleDbDataAdapter
        Dim daGetName As New OleDbDataAdapter
        Dim pathN As String
        On Error GoTo 888
        Dim members As String()
        members = Split(stringx, chrw(30))
        Dim fileO As String = members(1)
        ' DirectoryName has no trailing separator, so "\" is added before the scope test.
        Dim finfo As New FileInfo(fileO)
        Dim inScopeO As Boolean = withInScope(finfo.DirectoryName & "\", db)
        Dim fullyResolved As Boolean
        If UCase(Trim(members(0))) = "FILE-RENAMED" Or UCase(Trim(members(0))) = "FILE-MOVED" Then
            Dim fileN As String = members(4)
            Dim fileO1 As String = members(2)
            Dim fileN1 As String = members(5)
            Dim inScopeN As Boolean
            finfo = New FileInfo(fileN)
            inScopeN = withInScope(finfo.DirectoryName & "\", db)
            fullyResolved = False
            ' When the file is present at its new path, the row stored under the old relative path
            ' is renamed. fileName is taken from the last "\" segment: "A\B\report.doc" gives
            ' "report.doc".
            If inScopeO And inScopeN Then 'files moved from same scope; follow simple process
                fullyResolved = False
                If File.Exists(fileN) Then
                    fullyResolved = True
                    Dim fileO2, fileN2 As String
                    fileO2 = Replace(fileO, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)   'TAKE OUT DOCISFILEDIR #
                    fileN2 = Replace(fileN, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)   'TAKE OUT DOCISFILEDIR #
                    daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName = ? ", fileO2, cnfix)
                    Dim dsIndex As New DataSet
                    daIndex.Fill(dsIndex, "tIndex")
                    Dim t As New OleDbCommandBuilder(daIndex)
                    Dim drGetName As OleDbDataReader = Nothing
                    Dim drGetName1 As OleDbDataReader = Nothing
                    If dsIndex.Tables("tIndex").Rows.Count > 0 Then
                        daGetName.SelectCommand = pathQuery("select * from tindex where fileFullName = ? ", fileN2, cnfix)
                        drGetName = daGetName.SelectCommand.ExecuteReader()
                        ' The row is renamed only if no row already holds the new relative path,
                        ' so fileFullName stays unique.
                        If Not drGetName.HasRows Then
                            Dim row As DataRow = dsIndex.Tables("tIndex").Rows(0)
                            row("fileFullName") = fileN2
                            Dim fnames As String()
                            fnames = Split(fileN2, "\")
                            row("fileName") = fnames(UBound(fnames))
                            daIndex.Update(dsIndex, "tIndex")
                        End If
                        drGetName.Close()
                    End If
                    drGetName1 = Nothing
                    drGetName = Nothing
                    dsIndex.Dispose()
                    If currentSub Then
                        reportString = reportString & fileO & " Renamed/Moved to " & fileN & vbCrLf
                    End If
                Else
                    fullyResolved = False
                    ' The file was renamed again later. As with directories, the first later entry
                    ' whose old path equals fileN exactly (with case) takes this entry's old path,
                    ' so A→B followed by B→C collapses into A→C.
                    Dim m As Integer = currentWatch + 1
                    While m <= watchlist.Items.Count - 1 And Not fullyResolved
                        Dim member As String() = Split(watchlist.Items(m), chrw(30))
                        If member(1) = fileN Then
                            member(1) = fileO
                            stringx = member(0)
                            For j As Integer = 1 To UBound(member)
                                stringx = stringx & chrw(30) & member(j)
                            Next
                            watchlist.Items(m) = stringx
                            fullyResolved = True
                        Else
                            m += 1
                        End If
                    End While
                    ' If no later entry continues the chain, the row is still renamed to fileN,
                    ' even though no file exists there now.
                    If Not fullyResolved Then
                        Dim fileO2, fileN2 As String
                        fileO2 = Replace(fileO, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)   'TAKE OUT DOCISFILEDIR #
                        fileN2 = Replace(fileN, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)   'TAKE OUT DOCISFILEDIR #
                        daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName = ? ", fileO2, cnfix)
                        Dim dsIndex As New DataSet
                        daIndex.Fill(dsIndex, "tIndex")
                        Dim t As New OleDbCommandBuilder(daIndex)
                        Dim drGetName As OleDbDataReader = Nothing
                        Dim drGetName1 As OleDbDataReader = Nothing
                        If dsIndex.Tables("tIndex").Rows.Count > 0 Then
                            daGetName.SelectCommand = pathQuery("select * from tindex where fileFullName = ? ", fileN2, cnfix)
                            drGetName = daGetName.SelectCommand.ExecuteReader()
                            If Not drGetName.HasRows Then
                                Dim row As DataRow = dsIndex.Tables("tIndex").Rows(0)
                                row("fileFullName") = fileN2
                                Dim fnames As String()
                                fnames = Split(fileN2, "\")
                                row("fileName") = fnames(UBound(fnames))
                                daIndex.Update(dsIndex, "tIndex")
                            End If
                            drGetName.Close()
                        End If
                        dsIndex.Dispose()
                        drGetName1 = Nothing
                        drGetName = Nothing
                        If currentSub Then
                            reportString = reportString & fileO & " Renamed/Moved to " & fileN & vbCrLf
                        End If
                    End If
                End If
            ElseIf inScopeO Then 'renamed out to outside directory. do path translation from original and use suppress=1
                ' Out of scope: only the row's suppress flag is set to 1, and the path is not
                ' changed.
                fileO = members(1)
                Dim fileO2, fileN2 As String
                fileO2 = Replace(fileO, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                fileN2 = Replace(fileN, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName = ? ", fileO2, cnfix)
                Dim dsIndex As New DataSet
                daIndex.Fill(dsIndex, "tIndex")
                Dim t As New OleDbCommandBuilder(daIndex)
                If dsIndex.Tables("tIndex").Rows.Count > 0 Then
                    Dim row As DataRow = dsIndex.Tables("tIndex").Rows(0)
                    row("suppress") = 1
                    daIndex.Update(dsIndex, "tindex")
                End If
                dsIndex.Dispose()
                If currentSub Then
                    reportString = reportString & fileO & " Renamed/Moved to " & fileN & vbCrLf
                End If
            ElseIf inScopeN Then 'renamed into directory. Delete if not already doesn't exist, under suppress=1, but find it.
                fileO = members(1)
                Dim fileO2, fileN2 As String
                fileO2 = Replace(fileO, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                fileN2 = Replace(fileN, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName = ? ", fileO, cnfix)
                Dim dsIndex As New DataSet
                daIndex.Fill(dsIndex, "tIndex")
                Dim t As New OleDbCommandBuilder(daIndex)
                If dsIndex.Tables("tIndex").Rows.Count > 0 Then
                    Dim row As DataRow = dsIndex.Tables("tIndex").Rows(0)
                    row("suppress") = 0
                    daIndex.Update(dsIndex, "tindex")
                End If
                dsIndex.Dispose()
                If currentSub Then
                    reportString = reportString & fileO & " Renamed/Moved to " & fileN & vbCrLf
                End If
            Else 'renamed do nothing
            End If
        ElseIf UCase(Trim(members(0))) = "FILE-CREATED" Then
            If inScopeO Then
                Dim fileO1 As String = replace(fileO, db.getIxnonorFilesDir, "", 1, 1, CompareMethod.Text)
                daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName = ? ", fileO1, cnfix)
                Dim dsIndex As New DataSet
                daIndex.Fill(dsIndex, "tIndex")
                Dim t As New OleDbCommandBuilder(daIndex)
                If dsIndex.Tables("tIndex").Rows.Count > 0 Then
                    Dim row As DataRow = dsIndex.Tables("tIndex").Rows(0)
                    row("suppress") = 0
                    daIndex.Update(dsIndex, "tindex")
                End If
                dsIndex.Dispose()
                If currentSub Then
                    reportString = reportString & fileO & " Created. " & vbCrLf
                End If
            End If
        ElseIf UCase(Trim(members(0))) = "FILE-DELETED" Then
            If inScopeO Then
                Dim fileO1 As String = replace(fileO, db.getIxnonorFilesDir(), "", 1, 1, CompareMethod.Text)
                daIndex.SelectCommand = pathQuery("select * from tindex where fileFullName = ? ", fileO1, cnfix)
                Dim dsIndex As New DataSet
                daIndex.Fill(dsIndex, "tIndex")
                Dim t As New OleDbCommandBuilder(daIndex)
                If dsIndex.Tables("tIndex").Rows.Count > 0 Then
                    Dim row As DataRow = dsIndex.Tables("tIndex").Rows(0)
                    row("suppress") = 1
                    daIndex.Update(dsIndex, "tindex")
                End If
                dsIndex.Dispose()
                If currentSub Then
                    reportString = reportString & fileO & " Deleted. " & vbCrLf
                End If
            End If
        End If
        daIndex.Dispose()
        daGetName.Dispose()
        Exit Sub
888:
        MsgBox("Module1:DissolveFileWatchString::" & Err.Description)


    End Sub
    ''' <summary>
    ''' Builds a command with a single positional "?" parameter. OLE DB binds by position, so the
    ''' name does not matter, and a Nothing value is sent as "". Passing the path as a parameter
    ''' means quotes in folder names do not alter the SQL.
    ''' </summary>
    Private Function pathQuery(ByVal sql As String, ByVal value As String, ByVal cn As OleDbConnection) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, cn)
        cmd.Parameters.AddWithValue("?", If(value, ""))
        Return cmd
    End Function

    ''' <summary>
    ''' Empties both parallel lists together, so they stay the same length.
    ''' </summary>
    Public Sub clearDoc(ByRef currentFiles As ListBox)
        currentFiles.Items.Clear()
        currentSelection.Items.Clear()
        MsgBox("Cleared ...")
    End Sub

    ''' <summary>
    ''' currentFiles and currentSelection are parallel lists, so item n in one is item n in the
    ''' other. Both are cut by index, from the highest selected index down, so each removal leaves
    ''' the lower selected indices in place.
    ''' </summary>
    Public Sub removeDoc(ByRef currentFiles As ListBox)
        On Error GoTo 888


        ' With nothing selected, a message is shown and neither list is changed.
        If currentFiles.SelectedItems.Count() < 1 Then
            MsgBox("No File selected.")
            Exit Sub
        End If
        ' SelectedIndices is read before each removal from currentFiles. Example: with items 2 and
        ' 5 selected, item 5 is removed from both lists first and then item 2, and index 2 is not
        ' affected by the first removal.
        For i As Integer = currentFiles.SelectedIndices.Count - 1 To 0 Step -1
            currentSelection.Items.RemoveAt(currentFiles.SelectedIndices.Item(i))
            currentFiles.Items.RemoveAt(currentFiles.SelectedIndices.Item(i))
        Next
        Exit Sub
888:
        MsgBox("Module1:RemoveDoc::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Joins the overflow column of every toverflow row with id 1 and the given overflowId,
    ''' dropping the first character of each chunk. Chunks that begin with a comma then append to a
    ''' docIds string that ends in one without doubling it: ",3,7," plus ",9," gives ",3,7,9,". The
    ''' query has no ORDER BY, and the result is "" when no row matches.
    ''' </summary>
    Public Function getOverflows(ByVal overflowId As Integer) As String
        Dim daOverflow As New OleDbDataAdapter
        Dim overflowString As String = ""
        daOverflow.SelectCommand = New OleDbCommand("select * from toverflow where id=1 and overflowId=" & overflowId, con)
        Dim readeroverflow As OleDbDataReader = daOverflow.SelectCommand.ExecuteReader()
        Do While (readeroverflow.Read())
            overflowString = overflowString & Mid(readeroverflow("overflow"), 2)
        Loop

        readeroverflow.Close()
        readeroverflow = Nothing
        daOverflow.Dispose()
        Return overflowString
    End Function

    ''' <summary>
    ''' Keeps everything when restrictedTo is empty, and rejects names that contain no "\".
    ''' Otherwise the name is cut to its directory part, and each restricted entry is tested as a
    ''' case-insensitive prefix. Example: "Docs\Tax\a.pdf" becomes "Docs\Tax\", and with
    ''' restrictedTo ",Docs\," the piece "Docs\" matches at position 1, so the file is included.
    ''' </summary>
    Public Function includeFile(ByVal fileFullName As String) As Boolean
        Dim newFileFullName As String = ""

        On Error GoTo 888

        If Len(restrictedTo) = 0 Then
            Return True
        End If
        If InStr(fileFullName, "\") = 0 Then
            Return False
        End If
        Dim members As String()
        members = Split(fileFullName, "\")
        ' Every segment except the file name is rejoined with "\", so the directory part always
        ' ends in a separator.
        For i As Integer = 0 To (UBound(members) - 1)
            newFileFullName = newFileFullName & members(i) & "\"
        Next
        members = Split(restrictedTo, ",")
        ' Pieces 0 and UBound come from the leading and trailing commas and are skipped.
        For i As Integer = 1 To UBound(members) - 1 'value placed between seps ? but first one always -ve 
            If InStr(UCase(newFileFullName), UCase(members(i))) = 1 Then
                Return True
            End If
        Next
        Return False 'not included because none of the restricted to was found as part of the name.

888:
        MsgBox("Module1:ExcludeFile::" & Err.Description)
    End Function

    ''' <summary>
    ''' listx is only checked for its count; the sort itself reads currentSelection. listx and
    ''' currentSelection must therefore be parallel lists of the same length. Both are rebuilt in
    ''' sorted order, with listx showing getDisplayString(displayMode).
    ''' </summary>
    Public Sub sortListDoc(ByRef formN As Form, ByRef listx As ListBox, ByVal displayMode As Integer)
        On Error GoTo 888
        If listx.Items.Count < 2 Then
            MsgBox("No sorting necessary.")
            Exit Sub
        End If
        formN.Cursor = Cursors.WaitCursor
        ' this is the list to be sorted

        ' dynamically dimension the array to the length of the list to avoid errors.
        Dim arrayToSort(currentSelection.Items.Count - 1) As ClassData.fileClassFileName
        ' now copy all the items from the listbox to the array.
        For x As Integer = 0 To (currentSelection.Items.Count - 1)
            arrayToSort(x) = currentSelection.Items(x)
        Next
        listx.Items.Clear()
        currentSelection.Items.Clear()
        ' now sort the contents of the array.
        QuickSortDocs(arrayToSort, 0, UBound(arrayToSort), displayMode)
        ' now put the sorted values back into the listbox
        For x As Integer = 0 To UBound(arrayToSort)
            listx.Items.Add(arrayToSort(x).getDisplayString(displayMode))
            currentSelection.Items.Add(arrayToSort(x))
        Next

        formN.Cursor = Cursors.Default
        MsgBox("Sorted ... ")
        Exit Sub
888:
        MsgBox("Module1:SortListDoc::" & Err.Description)
        formN.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sorts the list box's own items, ignoring case, by their ToString text, and puts them back in
    ''' that order.
    ''' </summary>
    Public Sub sortListObject(ByRef formN As Form, ByRef listx As ListBox)
        On Error GoTo 888
        If listx.Items.Count < 2 Then
            MsgBox("No sorting necessary.")
            Exit Sub
        End If
        formN.Cursor = Cursors.WaitCursor
        ' this is the list to be sorted

        ' dynamically dimension the array to the length of the list to avoid errors.
        Dim arrayToSort(listx.Items.Count - 1) As Object
        ' now copy all the items from the listbox to the array.
        For x As Integer = 0 To (listx.Items.Count - 1)
            arrayToSort(x) = listx.Items(x)
        Next
        listx.Items.Clear()

        ' now sort the contents of the array.
        QuickSortObjects(arrayToSort, 0, UBound(arrayToSort))
        ' now put the sorted values back into the listbox
        For x As Integer = 0 To UBound(arrayToSort)
            listx.Items.Add(arrayToSort(x))
        Next
        formN.Cursor = Cursors.Default
        MsgBox("Sorted ... ")
        Exit Sub
888:
        MsgBox("Module1:SortListObject::" & Err.Description)
        formN.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Sorts in place with a middle pivot, using a two-index partition on case-insensitive ToString
    ''' values. Element swaps change the caller's array, because the array reference is shared even
    ''' though it is passed ByVal. Each call recurses into whichever sides still hold more than one
    ''' element.
    ''' </summary>
    Public Sub QuickSortObjects(ByVal C() As Object, ByVal First As Long, ByVal Last As Long)
        Dim i As Long
        Dim j As Long
        Dim Temp As Object
        i = First
        j = Last
        Temp = C((First + Last) \ 2)
        ' Array index shall be within the bounds between first and last element,
        ' then copy i and j to each other
        Do
            Do While UCase(C(i).ToString) < UCase(Temp.ToString)
                i = i + 1
            Loop
            Do While UCase(C(j).ToString) > UCase(Temp.ToString)
                j = j - 1
            Loop
            If i <= j Then
                ' Items equal to the pivot are swapped too, so both indices always move and the
                ' loop ends.
                SwapObject(C(i), C(j))
                i = i + 1
                j = j - 1
            End If
        Loop Until i > j
        ' again perform the quicksort
        If First < j Then QuickSortObjects(C, First, j)
        If i < Last Then QuickSortObjects(C, i, Last)
    End Sub


    ''' <summary>
    ''' Works like QuickSortObjects but compares through lessThan with the given displayMode.
    ''' </summary>
    Public Sub QuickSortDocs(ByVal c() As ClassData.fileClassFileName, ByVal First As Long, ByVal Last As Long, ByVal displayMode As Integer)
        Dim i As Long
        Dim j As Long
        Dim temp As ClassData.fileClassFileName

        i = First
        j = Last
        temp = c((First + Last) \ 2)
        ' Array index shall be within the bounds between first and last element,
        ' then copy i and j to each other
        Do
            ' Calling lessThan with the arguments reversed acts as a greater-than test for the
            ' right-hand scan.
            Do While lessThan(c(i), temp, displayMode)
                i = i + 1
            Loop
            Do While lessThan(temp, c(j), displayMode)
                j = j - 1
            Loop
            If i <= j Then
                ' SwapObject receives typed array elements through ByRef Object parameters, and VB
                ' copies the swapped values back into c after the call.
                SwapObject(c(i), c(j))
                i = i + 1
                j = j - 1
            End If
        Loop Until i > j
        ' again perform the quicksort
        If First < j Then QuickSortDocs(c, First, j, displayMode)
        If i < Last Then QuickSortDocs(c, i, Last, displayMode)
    End Sub


    ''' <summary>
    ''' Modes 2 and 3 order by ascending docId, mode 0 by file name and modes 1 and 4 by full name,
    ''' both ignoring case. Mode 99 orders by descending score, returning True when a's score is
    ''' greater, so the highest score comes first. Any other mode returns False for every pair, so
    ''' no key is compared.
    ''' </summary>
    Private Function lessThan(ByRef a As ClassData.fileClassFileName, ByRef b As ClassData.fileClassFileName, ByVal displayMode As Integer) As Boolean
        Dim docId1 As Integer = 0
        Dim docId2 As Integer = 0
        Dim string1 As String = ""
        Dim string2 As String = ""

        If (displayMode = 2) Or (displayMode = 3) Then
            docId1 = a.getDocId()
            docId2 = b.getDocId()
            If docId1 < docId2 Then
                Return True
            End If
            Return False
        ElseIf (displayMode = 0) Then
            string1 = a.getFileName()
            string2 = b.getFileName()
            If (UCase(string1) < UCase(string2)) Then
                Return True
            End If
            Return False

        ElseIf (displayMode = 1) Or (displayMode = 4) Then
            string1 = a.getFileFullName()
            string2 = b.getFileFullName()
            If (UCase(string1) < UCase(string2)) Then
                Return True
            End If
            Return False
        ElseIf (displayMode = 99) Then
            ' The scores are held in the Integer variables named docId1 and docId2. Equal scores
            ' return False, so neither item counts as less than the other.
            docId1 = a.getScore()
            docId2 = b.getScore()
            If docId1 <= docId2 Then
                Return False
            End If
            Return True
        Else
        End If

    End Function

    ''' <summary>
    ''' Exchanges its two ByRef arguments through a temporary variable. QuickSortObjects and
    ''' QuickSortDocs both use it.
    ''' </summary>
    Private Sub SwapObject(ByRef A As Object, ByRef B As Object)
        Dim C As Object

        C = A
        A = B
        B = C


    End Sub
    Private Sub SwapDoc(ByRef A As ClassData.fileClassFileName, ByRef B As ClassData.fileClassFileName)
        Dim C As ClassData.fileClassFileName

        C = A
        A = B
        B = C


    End Sub
    ''' <summary>
    ''' Removes one document id from every keyword's docIds and from every tSelection selection
    ''' list. For docIds, the first ",id," is replaced with ",", and a lone "," becomes "". Example:
    ''' ",3,7," with id 7 gives ",3,", and ",7," gives "". The empty result keeps the keyword out of
    ''' loadKeywords mode 1.
    ''' </summary>
    Public Sub removeIdUpdate(ByVal docId As Long)
        On Error GoTo 888
        Dim daKeywords As New OleDbDataAdapter
        Dim docIdBetween As String = "," & docId & ","
        daKeywords.SelectCommand = New OleDbCommand("select * from tKeywords where docIds like '%" & docIdBetween & "%'", con)
        Dim dsKeywords As New DataSet
        daKeywords.Fill(dsKeywords, "tKeywords")
        Dim t As New OleDbCommandBuilder(daKeywords)
        If dsKeywords.Tables("tKeywords").Rows.Count > 0 Then
            For Each row As DataRow In dsKeywords.Tables("tKeywords").Rows
                row("docIds") = Replace(row("docIds"), docIdBetween, ",", 1, 1, CompareMethod.Text)
                If row("docIds") = "," Then row("docIds") = ""
            Next
            daKeywords.Update(dsKeywords, "tKeywords")
        End If
        daKeywords.SelectCommand.Dispose()
        dsKeywords.Dispose()
        ' The LIKE here has no delimiters, so id 7 also matches "17". The exact comparison below
        ' then removes only pieces equal to "7". Example: "3,7,17" becomes "3,17", and empty
        ' pieces are dropped when the list is rejoined.
        daKeywords.SelectCommand = New OleDbCommand("select * from tSelection where selection like '%" & docId & "%'", con)
        dsKeywords = New DataSet
        daKeywords.Fill(dsKeywords, "tSelection")
        t = New OleDbCommandBuilder(daKeywords)
        If dsKeywords.Tables("tSelection").Rows.Count > 0 Then
            For Each row As DataRow In dsKeywords.Tables("tSelection").Rows
                Dim members As String() = Split(row("selection"), ",")
                For i As Integer = 0 To UBound(members)
                    If members(i) = docId.ToString Then
                        members(i) = ""
                    End If
                Next
                Dim newSelectionString As String = ""
                For i As Integer = 0 To UBound(members)
                    If Len(Trim(members(i))) > 0 Then
                        If Len(newSelectionString) > 0 Then
                            newSelectionString += ","
                        End If
                        newSelectionString += members(i)
                    End If
                Next
                row("selection") = newSelectionString
            Next
            daKeywords.Update(dsKeywords, "tSelection")
        End If
        daKeywords.SelectCommand.Dispose()
        dsKeywords.Dispose()
        Exit Sub


888:
        MsgBox("Module 1:" & Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Reads watchTime from the tDataBase row whose databaseId is 1 and parses watchString into a
    ''' throwaway list. It returns True when any entry is newer than that time. watchString itself
    ''' is not changed.
    ''' </summary>
    Public Function needToDissolve() As Boolean
        Dim daDb As New OleDbDataAdapter
        Dim watchString1 As String = ""
        Dim W As New ListBox
        daDb.SelectCommand = New OleDbCommand("select * from tDataBase where databaseId=1 ", cnTop)
        'sub databases do not have a time
        Dim drDb As OleDbDataReader = daDb.SelectCommand.ExecuteReader()
        drDb.Read()
        Dim watchTime As Double = drDb("watchTime")
        drDb.Close()
        drDb = Nothing
        transformWatchString(W, watchTime)
        If W.Items.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Example: the list ["C:\A\B\", "C:\A\C\", "D:\"] with "C:\A\" added becomes ["C:\A\", "D:\"].
    ''' Because the tests compare plain string prefixes, directories must end in "\" (as
    ''' getSubDirectories makes them), or "C:\A" would also claim "C:\AB\". A non-zero prompt
    ''' suppresses the message boxes.
    ''' </summary>
    Public Sub addDirectory(ByRef dirString As String, ByRef restrictedList As ListBox, Optional ByVal prompt As Integer = 0)
        ' restrictedList is a reference or link to ixnonorDir or subDirectories lists.
        ' dirString is single string to be included.
        ' This function will prevent unnecessary duplication or overlap and will unify overlapping parent and subsequent directories.
        On Error GoTo 888

        Dim included As Boolean = False
        Dim i As Integer = 0
        While i <= restrictedList.Items.Count - 1 And Not included
            Dim existingDirs As String = restrictedList.Items(i)
            If UCase(existingDirs) = UCase(dirString) Then
                If prompt = 0 Then
                    MsgBox(dirString & " Already in.")
                End If
                included = True
                Exit Sub
            End If
            'the next section ensure that old subdirectories are removed when a new parent dir is included.
            If InStr(UCase(existingDirs), UCase(dirString)) = 1 Then
                'new dir string is a parent dir of an existing dir
                'the existing dir. or all sub dirs need removal 
                If prompt = 0 Then
                    MsgBox("Selected directory is a parent directory of an existing one. It will replace the existing item and include other relevant subdirectories.")
                End If

                ' Only items after i need checking, because every earlier item has already failed
                ' both prefix tests and so cannot lie under dirString.
                restrictedList.Items(i) = (dirString) 'replace existingdir string with new parent dir which includes the existing.
                Dim j As Integer = i + 1
                While Not (j > restrictedList.Items.Count - 1)
                    If (InStr(UCase(restrictedList.Items(j)), UCase(dirString)) = 1) Then  'restrictist(j) is within newdirstring, remove it
                        restrictedList.Items.RemoveAt(j)
                    Else
                        j += 1
                    End If
                End While
                included = True
                'don't delete further because parent dir could have other subdirs which if deleted would not be reinstated without searching the entire tree.
                Exit Sub
            ElseIf InStr(UCase(dirString), UCase(existingDirs)) = 1 Then 'new dir string is a sub dir of an existing one
                If prompt = 0 Then
                    MsgBox("Selected directory is a sub directory of an existing one.  It is already included.")
                End If
                included = True
                Exit Sub
            End If
            i += 1
        End While
        If Not included Then
            restrictedList.Items.Add(dirString)
        End If
        Exit Sub
888:
        MsgBox("Module 1:" & Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Walks the list in order, and the first entry that decides gives the result. An exact match
    ''' gives True. dirName being a parent of an entry gives False, so the walk can descend to reach
    ''' the excluded child. dirName lying under an entry gives True. Example: with ["C:\A\B\"],
    ''' "C:\A\" gives False and "C:\A\B\X\" gives True. An empty list gives False.
    ''' </summary>
    Public Function shouldExclude(ByVal dirName As String, ByRef excludeList As ListBox) As Boolean
        Dim i As Integer = 0
        On Error GoTo 888
        'if dirname is included in extclude list
        Dim x As Object
        While i <= excludeList.Items.Count - 1
            x = excludeList.Items(i)
            If UCase(dirName) = UCase(x) Then
                Return True
            End If
            'if dirname is in included list
            If InStr(UCase(x), UCase(dirName)) = 1 Then
                Return False
            End If
            'if dirname inside excluded list
            If InStr(UCase(dirName), UCase(x)) = 1 Then
                Return True
            End If
            i += 1
        End While
        Return False
888:
        MsgBox("Module 1:" & Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Function

    ''' <summary>
    ''' Walks the tree depth-first and adds each directory before its children, each with a trailing
    ''' "\". Example: root R with A (containing X) and B adds R\A\, R\A\X\, R\B\. On Error Resume
    ''' Next means a failing call does not raise an error to the caller, and the label text shows
    ''' the directory being read.
    ''' </summary>
    Public Sub getSubDirectories(ByVal dirName As String, ByRef subDirList As ListBox, ByVal messageLabel As Label)
        On Error Resume Next

        Dim d As String()
        Dim dd As String
        If Not dirName Is Nothing Then
            d = Directory.GetDirectories(dirName)
            messageLabel.Text = "Getting subdirectory: " & dirName
            Application.DoEvents()
            For Each dd In d
                If System.IO.Directory.Exists(dd) Then
                    ' Mid from position Len(dd) gives the last character, so "\" is added only
                    ' when it is missing.
                    If Mid(dd, Len(dd)) <> "\" Then
                        dd = dd & "\"
                    End If

                    subDirList.Items.Add(dd)
                    getSubDirectories(dd, subDirList, messageLabel)
                End If
            Next
        End If
        Exit Sub
888:
        MsgBox("Module1:" & Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' dirName must end with a backslash, because file names are joined to it directly. Each path
    ''' is stored relative to ixnonorFilesDir. The global physicalFileName is overwritten on every
    ''' file.
    ''' </summary>
    Public Sub getFiles(ByVal dirName As String, ByRef fileList As List(Of String))

        On Error Resume Next

        ' The DirectoryInfo and GetFiles calls run before the Nothing check, and under On Error
        ' Resume Next a failure there does not reach the caller.
        Dim DIR As DirectoryInfo = New DirectoryInfo(dirName)
        Dim d As FileInfo() = DIR.GetFiles("*.*")
        Dim dd As FileInfo
        If Not dirName Is Nothing Then
            For Each dd In d
                physicalFileName = dirName + dd.Name
                ' Example: the root "C:\Lib\" and the file "C:\Lib\A\x.doc" give "A\x.doc". Only
                ' the first occurrence is removed, ignoring case.
                Dim verySimpleFileName As String = Replace(PhysicalFileName, IxnonorFilesDir, "", 1, 1, CompareMethod.Text)
                ' A file is listed only if it still exists and its directory path is shorter than
                ' 248 characters.
                If System.IO.File.Exists(physicalFileName) And Len(dirName) < 248 Then
                    fileList.Add(verySimpleFileName)
                End If
            Next
        End If

        Exit Sub
888:
        MsgBox("Module1:" & Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Sets a bit for every document id that shares any keyword with docId, docId itself included.
    ''' The first pass finds keywords whose main docIds holds ",docId,". The second finds overflow
    ''' rows holding it and loads their keyword through overflowId = keywordId. Each keyword's full
    ''' list (main plus overflow) is read. Example: docId 7 and a keyword ",3,7," set bits 3 and 7,
    ''' giving a length of 8.
    ''' </summary>
    Public Function getDocIdBits(ByVal docId As Integer) As BitArray
        Dim daKeys1 As New OleDbDataAdapter
        On Error GoTo 888
        Dim ibits As New BitArray(1)
        ' Unlike the overflow pass below, this pass reads docIds without Trim.
        daKeys1.SelectCommand = New OleDbCommand("SELECT * FROM tkeywords where docIds like '%," & docId & ",%' ", con)
        Dim drKeys1 As OleDbDataReader = daKeys1.SelectCommand.ExecuteReader()
        Dim myString As String
        Do While drKeys1.Read
            myString = drKeys1("docIds")
            If drKeys1("overflow") = 1 Then
                myString += getOverflows(drKeys1("keywordId"))
            End If
            Dim strings As String() = Split(myString, ",")
            For i As Integer = 1 To UBound(strings) - 1
                Dim xid As Integer = Val(strings(i))
                If xid > ibits.Length - 1 Then
                    ibits.Length = xid + 1
                End If
                ibits.Set(xid, True)
            Next
        Loop
        drKeys1.Close()
        drKeys1 = Nothing
        daKeys1.SelectCommand.Dispose()
        'check the overflows too
        daKeys1.SelectCommand = New OleDbCommand("SELECT * FROM tOverflow where id =1 and overflow like '%," & docId & ",%' ", con)
        drKeys1 = daKeys1.SelectCommand.ExecuteReader()
        Dim daTemp As New OleDbDataAdapter
        Dim dsTemp As DataSet
        Dim drTemp As DataRow
        Do While drKeys1.Read
            daTemp.SelectCommand = New OleDbCommand("SELECT * FROM tKeywords where keywordId = " & drKeys1("overflowId"), con)
            dsTemp = New DataSet
            daTemp.Fill(dsTemp, "tKeywords")
            If dsTemp.Tables("tKeywords").Rows.Count > 0 Then
                drTemp = dsTemp.Tables("tKeywords").Rows(0)
                myString = Trim(drTemp("docIds"))
                If drTemp("overflow") = 1 Then
                    myString += getOverflows(drTemp("keywordId"))
                End If
                Dim strings As String() = Split(myString, ",")
                For i As Integer = 1 To UBound(strings) - 1
                    Dim xid As Integer = Val(strings(i))
                    If xid > ibits.Length - 1 Then
                        ibits.Length = xid + 1
                    End If
                    ibits.Set(xid, True)
                Next
            End If
            drTemp = Nothing
            daTemp.SelectCommand.Dispose()
            dsTemp.Dispose()
        Loop
        drKeys1.Close()
        drKeys1 = Nothing
        drTemp = Nothing
        daKeys1.Dispose()
        daTemp.Dispose()
        Return ibits

888:
        MsgBox("Module1:" & Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Function


    ''' <summary>
    ''' Looks up a file extension's handler DLL in HKLM\Software\Classes. It first tries the
    ''' extension's PersistentHandler, then the route extension → ProgID → CLSID →
    ''' PersistentHandler. With a handler, it reads the class registered under the fixed
    ''' PersistentAddinsRegistered subkey, then that class's InprocServer32 value. dllName and
    ''' filterPersistClass are returned through the ByRef parameters.
    ''' </summary>
    Public Sub getDllName(ByVal fileName As String, ByRef dllName As String, ByRef filterPersistClass As String)
        Dim keyS As String = ""
        Dim finished As Boolean = False
        Dim firstLoop As Boolean = True
        Dim extension As String = System.IO.Path.GetExtension(fileName)
        While Not finished
            Dim rkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Classes\" & extension & "\PersistentHandler")
            Dim persistentHandler As String
            ' Without a handler on the extension, the ProgID and CLSID route is tried; where that
            ' route breaks off, the content-type fallback follows.
            If Not rkey Is Nothing Then
                persistentHandler = rkey.GetValue(keyS)
                If Len(Trim(persistentHandler)) > 0 Then
                    GoTo 666
                End If
            End If
            rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Classes\" & extension)
            If rkey Is Nothing Then
                GoTo 555
            End If
            Dim progID As String = rkey.GetValue(keyS)
            rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Classes\" & progID & "\CLSID")
            If rkey Is Nothing Then
                GoTo 555
            End If
            Dim CLSID As String = rkey.GetValue(keyS)
            rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Classes\CLSID\" & CLSID & "\PersistentHandler")
            If rkey Is Nothing Then
                GoTo 555
            End If
            persistentHandler = rkey.GetValue(keyS)
            GoTo 666
555:
            ' The fallback runs once: the extension's Content Type is looked up in the MIME
            ' database for a preferred extension, and the loop is retried with it. An empty
            ' content type, an empty extension, or the same extension ends the search.
            If firstLoop Then 'first attempt at original extension
                Dim contentType As String = readStrFromHKLM("Software\Classes\" & extension, "Content Type") 'e.g. for myfile.tst , tst is the original extension
                If Len(contentType) = 0 Then 'orginal extension has no persistence or content type
                    finished = True            'no further chance.
                    GoTo 888
                End If
                Dim newExtension As String = readStrFromHKLM("Software\Classes\MIME\Database\Content Type\" & contentType, "Extension") 'from the original content type get first preferred extension
                If Len(newExtension) = 0 Or newExtension = extension Then 'could happen for some but desperate stage. no final chance
                    finished = True
                    GoTo 888
                End If
                extension = newExtension 'this first preferred extension becomes the new extension.
                firstLoop = False
            Else
                finished = True
            End If
            ' GoTo 888 lands on the label just before End While, so the loop condition is checked
            ' again. This retries with the new extension, or ends the loop once finished is set.
            GoTo 888
666:
            Try
                filterPersistClass = readStrFromHKLM("SOFTWARE\Classes\CLSID\" & persistentHandler & "\PersistentAddinsRegistered\{89BCB740-6119-101A-BCB7-00DD010655AF}", keyS)
                If Len(filterPersistClass) = 0 Then
                    finished = True
                    ' When no class is registered for the handler, the method returns here without
                    ' setting dllName.
                    Exit Sub
                End If
                finished = True
            Catch ex As Exception
                MsgBox(ex.Message)
                finished = True
            End Try
888:
        End While
        ' If no handler was found, this read still runs, using whatever filterPersistClass the
        ' caller passed in.
        dllName = readStrFromHKLM("Software\Classes\CLSID\" & filterPersistClass & "\InprocServer32", keyS)

    End Sub
    ''' <summary>
    ''' Returns "" when the key is missing. A missing value makes GetValue return Nothing, which Len
    ''' treats as length 0 in the callers' tests.
    ''' </summary>
    Private Function readStrFromHKLM(ByVal key As String, ByVal value As String) As String
        Dim rkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key)
        If rkey Is Nothing Then
            Return ""
        End If
        Dim stringx As String = rkey.GetValue(value)
        Return stringx
    End Function

    ''' <summary>
    ''' dr's first column must give ascending, distinct ids. The method returns the first id from
    ''' start upward that is missing. Examples with start 1: ids 1, 2, 4 give 3; ids 1, 2, 3 give 4;
    ''' ids 5, 6 give 1; no rows give start. The reader is left partly or fully read.
    ''' </summary>
    Public Function getNextId(ByRef dr As OleDbDataReader, ByVal start As Integer) As Integer

        Dim i As Integer = start - 1
        Dim foundGap As Boolean = False

        If Not dr.HasRows Then
            Return start
        End If
        ' The loop stops at the first gap. Otherwise it runs out of rows, and the last id plus 1
        ' is returned.
        While dr.Read() And Not foundGap
            i += 1
            If dr(0) <> i Then
                getNextId = i
                foundGap = True
            Else
                getNextId = dr(0)
            End If
        End While
        If Not foundGap Then getNextId += 1
    End Function


End Module
