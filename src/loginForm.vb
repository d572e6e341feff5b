Imports System.Data.OleDb
Imports System.IO
Imports System.IO.directory
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Security
Imports System.DirectoryServices
Imports System.Drawing.Drawing2D
''' <summary>
''' Login window. It opens the shared top-level database, checks the stored license and lists the
''' index databases. It then logs a user into the chosen database, loads that user's settings and
''' starts file watchers on every index folder, so that file and folder moves collect in watchString
''' until the user exits.
''' </summary>
Public Class loginForm
    ''' <summary>
    ''' Set to 1 by startWatch; nothing else in this class reads or writes it.
    ''' </summary>
    Dim milliSec As Integer
    ''' <summary>
    ''' One adapter serves every query in this form: each method replaces its SelectCommand before
    ''' running, so parameters added in one method never carry over to the next.
    ''' </summary>
    Dim da As New OleDbDataAdapter
    ''' <summary>
    ''' Shared reader. Each method closes it and sets it to Nothing once it is done, before the next
    ''' query assigns a new reader here.
    ''' </summary>
    Dim dr As OleDbDataReader
    Private Sub loginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error jumps to L0, which reports it and ends the whole application, because
        ' the program cannot run without the top database.
        On Error GoTo L0
        Dim sysinfo As String

        ' A pointer size of 8 bytes means a 64-bit process. The text in sysinfo is only shown in
        ' the error message at L0.
        If IntPtr.Size = 8 Then
            os64 = True
            sysinfo = "Your system CPU is 64 bits."
        Else
            os64 = False
            sysinfo = "Your system CPU is 32 bits."
        End If
        topForm.Text = "Ixnonor" 'reassure the title of the TOP form.

        pwString = "Password=DB_PASSWORD_PLACEHOLDER" 'SYSTEM PASSWORD

        Dim adoxdbfile As String
        adoxdbfile = Application.StartupPath & "\ixnonorTop.accdb"

        tableLoaded = False
        suppressMenu()
        ' Resizing is needed only when the global currentZoomSize differs from 1. With
        ' currentZoomSize = 1.25, for example, the comparison is true and the form is rescaled.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)

        End If
        cnString = "Provider = Microsoft.ACE.OLEDB.12.0; Data Source = " & adoxdbfile & " ;Jet OLEDB:Database " & pwString
        ' cnTop stays open after Load. loginButton_Click later uses it to write defaultPW back
        ' into tDataBase.
        cnTop = New System.Data.OleDb.OleDbConnection(cnString)
        cnTop.Open()

        da.SelectCommand = New OleDbCommand("select * from tLicense ", cnTop)
        dr = da.SelectCommand.ExecuteReader()
        Dim interest As Integer
        If dr Is Nothing Then
            MsgBox("No License found")
        Else
            ' Only the first tLicense row is read. If the table has no rows, reading "license"
            ' raises an error, which goes to L0.
            dr.Read()
            license = UCase(dr.Item("license"))
            client = dr.Item("clientName")
            If license = "IXNONOR-9999-9999-9999" Then
                interest = MsgBox("Evaluation copy. Max Index record=" & maxRecord & ", Activate with License Key?", MsgBoxStyle.YesNo)
                evaluation = True
                ' MsgBox returns 6 for Yes, so only a Yes opens the license entry dialog. The
                ' evaluation flag is already set either way.
                If interest = 6 Then
                    enterLicenseForm.ShowDialog()
                    enterLicenseForm.Close()
                End If

            Else
                ' A stored key that is not the evaluation key must pass
                ' enterLicenseForm.checkLicense. If it fails and the user declines activation, End
                ' terminates the program right away.
                If enterLicenseForm.checkLicense(license) Or license = "IXNONOR-9999-9999-9999" Then
                    If license = "IXNONOR-9999-9999-9999" Then
                        evaluation = True
                    Else
                        evaluation = False
                    End If
                Else
                    interest = MsgBox("Invalid License. Activate License?", MsgBoxStyle.YesNo)
                    If interest = 6 Then
                        enterLicenseForm.ShowDialog()
                        enterLicenseForm.Close()
                    Else
                        End
                    End If

                End If
            End If
        End If
        dr.Close()
        dr = Nothing

        ' subDirectories is a ListBox used only as a list in memory. startWatch walks it to find
        ' the folder of every database, including the ones not selected in the combo.
        subDirectories = New ListBox
        Dim database As ClassData.databaseClass
        da.SelectCommand = New OleDbCommand("select * from tDatabase order by databaseName ", cnTop)
        dr = da.SelectCommand.ExecuteReader()
        While dr.Read
            ' Each tDatabase row becomes one databaseClass object. The same object is added to
            ' both lists, so a change made to it through one list shows through the other, such as
            ' the folder path startWatch sets.
            database = New ClassData.databaseClass(dr.Item("databaseName"), dr.Item("subdirectoryName"), dr.Item("databaseId"), dr.Item("defaultPW"))
            subDirectories.Items.Add(database)
            databaseCombo.Items.Add(database)
        End While
        dr.Close()
        dr = Nothing


        ' Setting the index raises databaseCombo_selectedIndexChanged, which fills passwordText
        ' with the first database's default password. If tDatabase is empty, this line throws and
        ' the handler at L0 ends the program.
        databaseCombo.SelectedIndex = 0

        ' With a single database the chooser stays hidden and that database is used silently.
        If databaseCombo.Items.Count > 1 Then
            databaseCombo.Visible = True
            databaseLabel.Visible = True
        End If
        PaintGradient()

        Exit Sub
L0:
        Dim warning As String = ""
        ' Every error except runtime error 5 also gets the hint about the missing database engine.
        If Err.Number <> 5 Then
            warning = vbCrLf & "Message from IXNONOR: You see this error Message probably because the Database Engine ACE is missing." & vbCrLf & _
"To fix this, do the following:Install the AccessDatabaseEngine (downloadable from Microsoft(R)). " & vbCrLf & _
"Check our web page: www.welnoto.com/ixnonor " & vbCrLf & sysinfo

        End If
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description & vbCrLf & warning)
        End

    End Sub

    Private Sub databaseCombo_selectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles databaseCombo.SelectedIndexChanged
        Dim database As ClassData.databaseClass = CType(databaseCombo.SelectedItem, ClassData.databaseClass)
        ' Prefills the password box with the defaultPW stored for the database. loginButton_Click
        ' rewrites that value after each successful login.
        passwordText.Text = database.getDefaultPW()
    End Sub
    Private Sub PaintGradient()
        On Error GoTo L0
        'purpose:paint the background
        Dim topColor As Color = Color.FromArgb(&HFFA4B4DD)
        'color at the top of the rectangle
        Dim bottomColor As Color = Color.White
        'color at the bottom of the rectangle
        Dim rect As LinearGradientBrush
        Dim g As Graphics
        ' The brush runs vertically from y = 0 to y = Height. On a form 300 pixels high, the top
        ' colour sits at row 0 and white at row 300.
        rect = New LinearGradientBrush(New Point(0, 0), New Point(0, Me.Height), topColor, bottomColor)
        ' The gradient is drawn once into a bitmap the size of the form. Stretch layout then
        ' scales that bitmap when the form is resized, instead of repainting it.
        Dim i As New Bitmap(Me.Width, Me.Height)
        'Define an instance of the graphics class associated with this memory bitmap  "bmp"
        g = Graphics.FromImage(i)
        g.FillRectangle(rect, New Rectangle(0, 0, Me.Width, Me.Height))
        'Set the background image to the bitmap "bmp" 
        Me.BackgroundImage = i
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Exit Sub
L0:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub loginButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loginButton.Click
        On Error GoTo L1

        ' The chosen database and its subDirectory are stored in globals, not locals, so later
        ' forms know which index database is open.
        database = CType(databaseCombo.SelectedItem, ClassData.databaseClass)
        subDirectory = database.getSubDirectory
        Dim loginId As String = Trim(loginIDtext.Text)
        Dim password As String = Trim(passwordText.Text)
        Dim mdbfile As String
        mdbfile = Application.StartupPath & "\database\" & subDirectory & "\ixnonor.accdb "
        ' Trim runs first, so a login ID or password made only of spaces counts as empty.
        If Len(loginId) = 0 Or Len(password) = 0 Then
            MsgBox("Insufficent Login Information.")

        Else
            ixnonorFilesDir = Application.StartupPath & "\IxnonorFiles\"
            ' The global defaultIxnonorDir always holds the startup IxnonorFiles folder.
            ' startWatch uses it for every database whose tParams says "Default".
            defaultIxnonorDir = ixnonorFilesDir
            Dim cnString As String
            cnString = "Provider = Microsoft.ACE.OLEDB.12.0; Data Source = " & mdbfile & ";Jet OLEDB:Database " & pwString
            con = New System.Data.OleDb.OleDbConnection(cnString)
            con.Open()

            ' OleDb binds "?" placeholders by position, not by name, so the two AddWithValue calls
            ' must stay in this order: loginId first, then password.
            da.SelectCommand = New OleDbCommand("select * from tUser where loginId = ? and passwordx = ?", con)
            da.SelectCommand.Parameters.AddWithValue("@loginId", loginId)
            da.SelectCommand.Parameters.AddWithValue("@passwordx", password)

            dr = da.SelectCommand.ExecuteReader()
            If Not dr.HasRows Then
                ' A failed login where the password typed is a license key offers to reset the
                ' admin user's password, which serves as a way to recover a forgotten password.
                If enterLicenseForm.checkLicense(UCase(password)) Or password = "IXNONOR-9999-9999-9999" And license = "IXNONOR-9999-9999-9999" Then
                    Dim interest As Integer = MsgBox("You forgot the changed password and want to reset the password of user IXNONOR to 'ixnonor' (Y/N)?", MsgBoxStyle.YesNo)
                    ' MsgBox returns 7 for No, which leaves the password unchanged.
                    If interest = 7 Then
                        Return
                    End If
                    Dim updateUser As New OleDbCommand("Update tUser set passwordx='IXNONOR' where loginId='IXNONOR'", con)
                    Dim i As Integer = updateUser.ExecuteNonQuery()
                    updateUser.Dispose()
                    MsgBox("Admin Password of IXNONOR reset to ixnonor. You need to login again ")
                Else
                    MsgBox("Invalid login information")
                End If

            Else
                dr.Read()
                userId = dr.Item("userId")
                userType = dr.Item("userType")
                restrictedTo = dr.Item("restrictedTo")
                currentDatabaseId = database.getDatabaseId()
                currentDatabaseName = database.ToString()

                Dim updateDatabase As New OleDbCommand("select * from tDataBase where databaseId = " & database.getDatabaseId(), cnTop)
                Dim i As Integer = updateDatabase.ExecuteNonQuery()
                Dim password1 As String
                ' The comparison ignores case. Logging in with the admin password stores it as the
                ' database's defaultPW, so the next start prefills it. Any other password clears
                ' the stored default.
                If UCase(password) = "IXNONOR" Then password1 = "ixnonor" Else password1 = ""
                updateDatabase = New OleDbCommand("Update tDataBase set defaultPW = '" & password1 & "' where databaseId = " & database.getDatabaseId(), cnTop)
                i = updateDatabase.ExecuteNonQuery()
                updateDatabase.Dispose()

                ' The title of topForm is set to the database chosen at login.
                topForm.Text = "Ixnonor: " & currentDatabaseName
                dr.Close()
                dr = Nothing

                extensions = New ListBox
                da.SelectCommand = New OleDbCommand("select * from tExtension order by fileType", con)
                Dim ds As DataSet = New DataSet()
                ' Fill loads all tExtension rows into a DataSet. The extensions list is then built
                ' from those rows, each row becoming one fileExtension object.
                da.Fill(ds, "tExtension")
                dr = da.SelectCommand.ExecuteReader()
                For Each row In ds.Tables("tExtension").Rows
                    extensions.Items.Add(New ClassData.fileExtension(row("extension"), row("fileType"), row("define"), row("extensionId")))
                Next
                ' This local variable hides the global defaultIxnonorDir. The tParams value
                ' therefore only changes ixnonorFilesDir, and the global keeps the startup folder
                ' that startWatch falls back to.
                Dim defaultIxnonorDir As String = ""
                da.SelectCommand = New OleDbCommand("select * from tParams where id=1 ", con)
                dr.Close()
                dr = da.SelectCommand.ExecuteReader()
                If dr.HasRows Then
                    dr.Read()
                    maxTable = dr.Item("maxTable")
                    ' databaseparams is a comma list whose first two numbers are mycomputerSearch
                    ' and explorerOff. Val turns text that is not a number into 0, and a list with
                    ' fewer than two fields raises an error that goes to L1.
                    Dim params As String() = Split(dr.Item("databaseparams"), ",")
                    mycomputerSearch = Val(params(0))
                    explorerOff = Val(params(1))
                    defaultIxnonorDir = dr.Item("virtualIxnonorDir")

                Else
                    ' Without a tParams row with id 1, login stops at the error message and the
                    ' form stays open.
                    GoTo L1

                End If
                dr.Close()
                dr = Nothing
                ' "Default" keeps the startup IxnonorFiles folder. Any other value is taken as the
                ' folder to use.
                If defaultIxnonorDir <> "Default" Then
                    ixnonorFilesDir = defaultIxnonorDir
                End If
                If System.IO.Directory.Exists(ixnonorFilesDir) = False Then
                    Dim interest As Integer = MsgBox("Ixnonor File Directory: " + ixnonorFilesDir + " invalid. It may have been moved." & vbCrLf & _
                                                    "The indices in this database are invalid.  Either continue to empty this database and change the Ixnonor File Directory under HouseKeeing2 " & vbCrLf & _
                                                    "Or exit to restore the directory. Exit? ", MsgBoxStyle.YesNo)

                    ' Yes means exit: the handler returns and the login form stays open. No
                    ' continues the login with the missing folder.
                    If interest = vbYes Then
                        Return

                    End If
                End If
                dr = Nothing

                ds.Dispose()
                ' startWatch runs before datetimeObject exists. This works because the watcher
                ' events are marshalled to topForm's thread, which is busy in this handler until
                ' it returns, and the handlers that use datetimeObject only run after that.
                startWatch()
                datetimeObject = New ClassData.dateTimeClass
                search = New ClassSearch
                currentSelection = New ListBox
                externalSelection = New ListBox
                tables = New List(Of ClassData.tableType)
                tableValues = New List(Of ClassData.tableValue)
                freeWords = New ListBox
                ' loadProfile clears and fills freeWords, so freeWords must be created first, on
                ' the line above.
                loadProfile()
                unSuppressMenu()
                topForm.showMainMenuForm()
                ' Closing this form does not end the program, because topForm has already shown
                ' the main menu.
                Me.Close()
            End If

        End If

        Exit Sub
L1:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub
    Public Sub loadProfile()
        On Error GoTo L0
        'purpose:load the user Profile
        Dim colors As String()
        Dim i As Integer
        ' Loads the profile row of the userId set by loginButton_Click, using the connection con
        ' opened there for the chosen database.
        da.SelectCommand = New OleDbCommand("SELECT * FROM tProfile where userId = " & userId, con)
        dr = da.SelectCommand.ExecuteReader()
        If dr Is Nothing Then
            Exit Sub
        End If
        dr.Read()

        ' colors is a comma list. Each entry becomes one element of ixnonorColors through Val, so
        ' "255,0,x" gives 255, 0 and 0.
        colors = Split(dr.Item("colors"), ",")
        ReDim ixnonorColors(UBound(colors))
        For i = 0 To UBound(colors)
            ixnonorColors(i) = Val(colors(i))
        Next
        abstractN = dr.Item("abstractN")
        If Len(dr.Item("freeWords")) > 0 Then
            ' Free words are kept as a single text split on Chr(30). Empty pieces, such as the one
            ' after a trailing separator, are skipped.
            colors = Split(dr.Item("freeWords"), Chr(30))
            freeWords.Items.Clear()
            For i = 0 To UBound(colors)
                If Len(colors(i)) > 0 Then
                    freeWords.Items.Add(colors(i))
                End If
            Next
        End If

        ' params holds, in order: displayFormat, abstractIF, maxRecord and maxRecord2. Fewer than
        ' four fields raises an error, which is shown by the handler at L0.
        colors = Split(dr.Item("params"), ",")
        displayFormat = CType(Val(colors(0)), Int16)
        abstractIF = Val(colors(1))
        maxRecord = CType(Val(colors(2)), Int32)
        maxRecord2 = Val(colors(3))
        dr.Close()
        dr = Nothing
        Exit Sub
L0:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub passwordText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles passwordText.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Pressing Enter in the password box acts like a click on the login button.
            loginButton.PerformClick()
        End If
    End Sub

    Private Sub hintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hintButton.Click
        On Error GoTo L0

        Dim database As ClassData.databaseClass = CType(databaseCombo.SelectedItem, ClassData.databaseClass)
        Dim subDirectory As String = database.getSubDirectory
        Dim loginId As String = Trim(loginIDtext.Text)
        If Len(loginId) = 0 Then
            MsgBox("Login ID empty")
            Return
        End If
        Dim password As String = Trim(passwordText.Text)
        Dim mdbfile As String
        mdbfile = Application.StartupPath & "\database\" & subDirectory & "\ixnonor.accdb "

        Dim cnString As String

        cnString = "Provider = Microsoft.ACE.OLEDB.12.0; Data Source = " & mdbfile & ";Jet OLEDB:Database " & pwString
        con = New System.Data.OleDb.OleDbConnection(cnString)
        con.Open()
        ' The hint is looked up by login ID alone, with no password check, and shows the first
        ' matching row.
        da.SelectCommand = New OleDbCommand("select * from tUser where loginId = ?", con)
        da.SelectCommand.Parameters.AddWithValue("@loginId", loginId)
        dr = da.SelectCommand.ExecuteReader()
        If dr Is Nothing OrElse Not dr.HasRows Then
            MsgBox("Invalid login Id")
            dr.Close()

        Else
            dr.Read()
            MsgBox(dr.Item("hint"))
            dr.Close()
            dr = Nothing
            con.Close()
        End If
        Exit Sub
L0:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' The check runs only when watchString has recorded at least one event.
        If Len(watchString) > 0 Then


            Dim interest As Integer
            ' Answering Yes to the reminder returns to the program. No, or needToDissolve
            ' returning false, falls through to End, which stops the whole application.
            If needToDissolve() Then
                interest = MsgBox("There have been some file movements in the Ixnonor File Directory, please click 'Update Ixnonor' before you quit. ", MsgBoxStyle.YesNo)
                If interest = vbYes Then
                    Return
                End If
            End If


        End If
        End
    End Sub

    Public Sub startWatch()
        On Error GoTo L0
        'purpose:initiate a watch-watch on changes in individual Ixnonor File Directory
        Dim subDirectory As String
        Dim mdbfile As String
        Dim cnString As String
        Dim directory As String = ""
        Dim cn As OleDbConnection
        Dim ixnonorDir As String

        messageLabel.Visible = True
        ixnonorCombinedDir = New ListBox


        ' Each database listed in subDirectories has its own tParams, which names the folder
        ' holding its files. Each database gets a short-lived connection of its own, closed as
        ' soon as that row is read.
        For i = 0 To subDirectories.Items.Count - 1
            Dim database As ClassData.databaseClass
            database = CType(subDirectories.Items(i), ClassData.databaseClass)
            subDirectory = database.getSubDirectory()
            mdbfile = Application.StartupPath & "\database\" & subDirectory & "\ixnonor.accdb "
            cnString = "Provider = Microsoft.ACE.OLEDB.12.0; Data Source = " & mdbfile & ";Jet OLEDB:Database " & pwString
            cn = New System.Data.OleDb.OleDbConnection(cnString)
            cn.Open()

            da.SelectCommand = New OleDbCommand("select * from tParams where id=1 ", cn)
            dr = da.SelectCommand.ExecuteReader()
            If dr IsNot Nothing Then
                dr.Read()
                directory = dr.Item("virtualIxnonorDir")

            End If
            dr.Close()
            cn.Close()
            ' "Default" resolves to the global defaultIxnonorDir set at login. The folder found is
            ' stored on the shared databaseClass object.
            If directory <> "Default" Then
                ixnonorDir = directory
            Else
                ixnonorDir = defaultIxnonorDir

            End If
            database.setIxnonorFilesDir(ixnonorDir)
            messageLabel.Text = "Checking subDirectory: " & ixnonorDir & " ... "
            ' DoEvents repaints messageLabel, so the folder being checked is visible during a long
            ' loop.
            Application.DoEvents()
            If System.IO.Directory.Exists(ixnonorDir) = False Then
                MsgBox("Warning: For Index dataBase: " & database.getDatabaseName & vbCrLf & "Invalid IxnonorFiles directory: " & ixnonorDir & vbCrLf & _
                       "You can Either delete the relevant database " & vbCrLf & _
                       "Or correct it, after correction, Exit and then Login again." & vbCrLf & _
                       "Or just ignore it for now and delete the relevant database later.")
            Else
                ' Missing folders only trigger the warning. Existing ones are added to
                ' ixnonorCombinedDir, which the watchers and programPath both read.
                addDirectory(ixnonorDir, ixnonorCombinedDir, 1)

            End If

        Next

        dr = Nothing
        messageLabel.Text = ""
        milliSec = 1
        ' watchString is emptied at each start, so moves recorded before a new login are dropped.
        watchString = ""
        ' The watchers of an earlier login (Home, then login) stop: each would record every move again.
        If fileSystemWatchers IsNot Nothing Then
            ' Both watcher arrays always grow together in the loop below, so one bound covers them
            ' both.
            For k As Integer = 0 To UBound(fileSystemWatchers)
                fileSystemWatchers(k).Dispose()
                dirSystemWatchers(k).Dispose()
            Next
        End If
        For k As Integer = 0 To ixnonorCombinedDir.Items.Count - 1
            ' The watcher gets the system's separators: a watched path with backslashes raises no event under Mono.
            Dim directory1 As String = Replace(ixnonorCombinedDir.Items(k), "\", IO.Path.DirectorySeparatorChar)
            ReDim Preserve fileSystemWatchers(k)
            ' Each folder gets two watchers: this one reports only file names, the one below only
            ' directory names. File events and folder events therefore reach separate handlers.
            fileSystemWatchers(k) = New FileSystemWatcher(directory1, "*.*")
            ' Events run one at a time on the thread of topForm, which lives for the whole session:
            ' the handlers share watchString and systemFileId.
            fileSystemWatchers(k).SynchronizingObject = topForm

            'Make sure to watch subdirectories
            fileSystemWatchers(k).IncludeSubdirectories = True

            ' Clearing the filter first removes the default flags (LastWrite, FileName,
            ' DirectoryName). Without this, the file watcher would also fire on folders and on
            ' plain content writes.
            fileSystemWatchers(k).NotifyFilter = 0
            fileSystemWatchers(k).NotifyFilter = fileSystemWatchers(k).NotifyFilter Or NotifyFilters.FileName

            fileSystemWatchers(k).EnableRaisingEvents = True

            AddHandler fileSystemWatchers(k).Created, AddressOf Me.OnCreated
            AddHandler fileSystemWatchers(k).Changed, AddressOf Me.onChanged
            AddHandler fileSystemWatchers(k).Deleted, AddressOf Me.onDeleted
            AddHandler fileSystemWatchers(k).Renamed, AddressOf Me.onRenamed
            AddHandler fileSystemWatchers(k).Disposed, AddressOf Me.onDisposed
            AddHandler fileSystemWatchers(k).Error, AddressOf Me.onError
            fileSystemWatchers(k).EnableRaisingEvents = True

            ReDim Preserve dirSystemWatchers(k)
            dirSystemWatchers(k) = New FileSystemWatcher(directory1, "*.*")
            dirSystemWatchers(k).SynchronizingObject = topForm

            'Make sure to watch subdirectories
            dirSystemWatchers(k).IncludeSubdirectories = True

            dirSystemWatchers(k).NotifyFilter = 0
            dirSystemWatchers(k).NotifyFilter = dirSystemWatchers(k).NotifyFilter Or NotifyFilters.DirectoryName

            dirSystemWatchers(k).EnableRaisingEvents = True

            AddHandler dirSystemWatchers(k).Created, AddressOf Me.dirOnCreated
            AddHandler dirSystemWatchers(k).Deleted, AddressOf Me.dironDeleted
            AddHandler dirSystemWatchers(k).Renamed, AddressOf Me.dirOnRenamed
            AddHandler dirSystemWatchers(k).Changed, AddressOf Me.dirOnChanged

            AddHandler dirSystemWatchers(k).Disposed, AddressOf Me.dironDisposed
            AddHandler dirSystemWatchers(k).Error, AddressOf Me.dirOnError
            dirSystemWatchers(k).EnableRaisingEvents = True
        Next
        Exit Sub
L0:
        MsgBox(Me.Name & ":" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' A watcher watches its folder in the system's separators; the path it reports is turned back
    ''' into the program's form, the folder as ixnonorCombinedDir names it followed by names joined
    ''' with "\", as the Update's dissolve routines compare it.
    ''' </summary>
    Private Function programPath(ByVal sender As Object, ByVal fullPath As String) As String
        ' The watcher's Path is in system separators. It is matched against each
        ' ixnonorCombinedDir entry after converting that entry the same way.
        Dim watched As String = CType(sender, FileSystemWatcher).Path
        For Each d As String In ixnonorCombinedDir.Items
            If Replace(d, "\", IO.Path.DirectorySeparatorChar) = watched Then
                ' The part of fullPath after the watched folder gets "\" separators and loses its
                ' leading separator, then is appended to the folder exactly as stored.
                Return d & Replace(Mid(fullPath, Len(watched) + 1), IO.Path.DirectorySeparatorChar, "\").TrimStart("\"c)
            End If
        Next
        ' When no entry matches, the system path is returned unchanged.
        Return fullPath
    End Function

    Private Sub onChanged(ByVal sender As Object, ByVal e As FileSystemEventArgs)

    End Sub

    Private Sub onError(ByVal sender As Object, ByVal e As ErrorEventArgs)

    End Sub

    Private Sub onRenamed(ByVal sender As Object, ByVal e As RenamedEventArgs)
        systemFileId = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        ' A rename is one record made of fields split by Chr(30): old path, old name, " To ", new
        ' path, new name, id. Each record ends with "|".
        watchString &= "File-Renamed " & Chr(30) & programPath(sender, e.OldFullPath) & Chr(30) & e.OldName & Chr(30) & " To " & Chr(30) & programPath(sender, e.FullPath) & Chr(30) & e.Name & Chr(30) & systemFileId & "|"
        systemFileId = ""
    End Sub

    Private Sub OnCreated(ByVal sender As Object, ByVal e As FileSystemEventArgs)
        Dim Id As String = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second())
        ' onDeleted leaves its id in systemFileId, so a create that follows a delete can reuse the
        ' delete's id, pairing the two as one move. With a delete id of value 100, a create with
        ' id 101 (difference 1) keeps 100, while a create with id 102 gets a new id. An empty
        ' systemFileId has value 0, so it is always replaced.
        If Val(Id) - Val(systemFileId) > 1 Then systemFileId = "" 'Id has been used up.
        If systemFileId = "" Then systemFileId = Id
        watchString &= "File-Created " & Chr(30) & programPath(sender, e.FullPath) & Chr(30) & e.Name & Chr(30) & systemFileId & "|"
        ' Clearing the id means two creates in a row never share an id.
        systemFileId = ""
    End Sub

    Private Sub onDeleted(ByVal sender As Object, ByVal e As FileSystemEventArgs)
        ' The id is deliberately left in systemFileId so that a following create can reuse it.
        systemFileId = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        watchString &= "File-Deleted " & Chr(30) & programPath(sender, e.FullPath) & Chr(30) & e.Name & Chr(30) & systemFileId & "|"

    End Sub

    Private Sub onDisposed(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub dirOnChanged(ByVal sender As Object, ByVal e As FileSystemEventArgs)

    End Sub

    Private Sub dirOnError(ByVal sender As Object, ByVal e As ErrorEventArgs)

    End Sub

    Private Sub dirOnRenamed(ByVal sender As Object, ByVal e As RenamedEventArgs)
        systemFileId = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        ' Same record layout as onRenamed, tagged Dir-Renamed for folders.
        watchString &= "Dir-Renamed " & Chr(30) & programPath(sender, e.OldFullPath) & Chr(30) & e.OldName & Chr(30) & " To " & Chr(30) & programPath(sender, e.FullPath) & Chr(30) & e.Name & Chr(30) & systemFileId & "|"
        systemFileId = ""
    End Sub

    Private Sub dirOnCreated(ByVal sender As Object, ByVal e As FileSystemEventArgs)

        Dim Id As String = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second())
        ' Uses the same pairing as OnCreated: a folder created within one id step of a delete
        ' shares that delete's id.
        If Val(Id) - Val(systemFileId) > 1 Then systemFileId = "" 'Id has been used up.
        If systemFileId = "" Then systemFileId = Id
        watchString &= "Dir-Created " & Chr(30) & programPath(sender, e.FullPath) & Chr(30) & e.Name & Chr(30) & systemFileId & "|"
        systemFileId = ""
    End Sub

    Private Sub dironDeleted(ByVal sender As Object, ByVal e As FileSystemEventArgs)
        ' As in onDeleted, the id is kept so that a following dirOnCreated can pair with it.
        systemFileId = datetimeObject.convertDateTime(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)
        watchString &= "Dir-Deleted " & Chr(30) & programPath(sender, e.FullPath) & Chr(30) & e.Name & Chr(30) & systemFileId & "|"

    End Sub

    Private Sub dironDisposed(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

End Class
