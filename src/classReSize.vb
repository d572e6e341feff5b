' Records the design-time size, position and font size of the main form and of every other form
' type in the application's assembly, then refits a form to the zoom factor in currentZoomSize.
' recordOriginalSizes must run first: it puts the main form at index 0 and the other forms from
' index 1 in originalSizes, and uses recurseControls to gather nested controls into one flat list
' per form. resizeForm rebuilds the main form and the given form from those records times the
' zoom. reSizeSubControls matches nested controls by name, and scales unmatched ones from
' previousZoomSize. getChangeFont swaps fonts to fixed sizes per zoom band, and reSizePicture
' redraws picture box images at the new size.
#Region " Imports "
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Type
Imports System.Reflection
Imports System.Data.OleDb
Imports System.Drawing.Graphics
Imports System.Drawing.Imaging
#End Region
Public Class ClassReSize
    ''' <summary>
    ''' One record per form. widths, heights, tops, lefts and fontSizes are indexed by a direct
    ''' child's position in the form's Controls collection, so they only fit while that order
    ''' matches the order at recording time. fontSizes is filled only for records from index 1 on;
    ''' the main form's controls take their size from fontSize.
    ''' </summary>
    Public Structure orginalType
        Dim formName As String
        Dim width As Int32
        Dim height As Int32
        Dim top As Int32
        Dim left As Int32
        Dim fontSize As Single
        Dim widths() As Int32
        Dim heights() As Int32
        Dim tops() As Int32
        Dim lefts() As Int32
        Dim controlName As String()
        Dim fontSizes() As Single

        ''' <summary>
        ''' Holds every control below the direct children, flattened depth-first across all
        ''' containers of the form. It is searched by name, so position in the list carries no
        ''' meaning.
        ''' </summary>
        Dim subControls() As subControlType
    End Structure
    Structure subControlType
        Dim accessibleName As String
        Dim subControlName As String

        Dim width As Int32
        Dim height As Int32
        Dim top As Int32
        Dim left As Int32
        Dim fontSize As Single
    End Structure

    ''' <summary>
    ''' Index 0 is the main form and leaves formName empty; indexes 1 and up follow the order in
    ''' which the assembly returns its types.
    ''' </summary>
    Public originalSizes() As orginalType

    ''' <summary>
    ''' For each child of c, looks up a recorded entry by name. A match gets the recorded geometry
    ''' times currentZoomSize and its recorded font. A control with no match has its current
    ''' geometry scaled from previousZoomSize to currentZoomSize, with a font built from a 9.75 pt
    ''' base. It then descends into the child's own children.
    ''' </summary>
    Private Sub reSizeSubControls(ByRef c As Control, ByVal targetIndex As Int32, ByVal startingIndex As Integer)

        Dim matchIndex As Integer

        On Error GoTo error_handler

        Dim q As Integer
        For q = 0 To c.Controls.Count - 1

            Dim found As Boolean = False
            Dim n As Integer
            n = 0
            ' Linear search where the first match wins, so controls sharing a name in different
            ' containers all take the first entry's record.
            Do While Not found And n <= UBound(originalSizes(targetIndex).subControls)
                If c.Controls(q).Name = originalSizes(targetIndex).subControls(n).subControlName Then
                    matchIndex = n
                    found = True
                End If
                n = n + 1
            Loop

            If Not found Then

                ' Mode 1 with a negative subIndex uses the fixed 9.75 pt base, so targetIndex is
                ' not read.
                c.Controls(q).Font = getChangeFont(c.Controls(q).Font, 0, 1, -1)
                c.Controls(q).Width = getScaled(c.Controls(q).Width)
                c.Controls(q).Height = getScaled(c.Controls(q).Height)
                c.Controls(q).Left = getScaled(c.Controls(q).Left)
                ' Top also gains 2 pixels after scaling; e.g. Top 100 going from zoom 1 to 1.2
                ' becomes 120 + 2 = 122.
                c.Controls(q).Top = getScaled(c.Controls(q).Top) + 2

            Else

                ' The Single product is rounded when stored into the Integer property; e.g. a
                ' recorded width of 85 at zoom 1.15 gives 97.75, stored as 98.
                c.Controls(q).Width = originalSizes(targetIndex).subControls(matchIndex).width * currentZoomSize
                c.Controls(q).Height = originalSizes(targetIndex).subControls(matchIndex).height * currentZoomSize
                c.Controls(q).Left = originalSizes(targetIndex).subControls(matchIndex).left * currentZoomSize
                c.Controls(q).Top = originalSizes(targetIndex).subControls(matchIndex).top * currentZoomSize
                c.Controls(q).Font = getChangeFont(c.Controls(q).Font, targetIndex, 2, matchIndex)
                startingIndex = startingIndex + 1
            End If

            ' Control.ToString begins with the full type name, so this text test picks out
            ' PictureBox controls.
            If InStr(UCase(c.Controls(q).ToString), ".PICTUREBOX") > 0 Then
                reSizePicture(c.Controls(q))
            End If

            If c.Controls(q).Controls.Count > 0 Then
                reSizeSubControls(c.Controls(q), targetIndex, startingIndex)
            End If

        Next

        ' Every child of this one panel is removed and re-added in its saved order, so the panel
        ' handles them again as newly added controls after resizing.
        If c.Name = "classifyPanel" Then
            Dim saveCont(c.Controls.Count - 1) As Control

            c.Controls.CopyTo(saveCont, 0)
            c.Controls.Clear()
            For q = 0 To UBound(saveCont)
                c.Controls.Add(saveCont(q))
            Next
        End If

        Exit Sub

error_handler:
        MsgBox("ClassReSize:ReSizeSubControls::" & Err.Description)

    End Sub
    ''' <summary>
    ''' Copies the current image into a bitmap the size of the control, stretched one pixel past
    ''' each edge. The old image is disposed only after the new one is assigned, so the box never
    ''' shows a disposed image. Each call starts from the image currently shown, not the design-time
    ''' one. Any exception, for example when Image is Nothing, leaves the picture unchanged.
    ''' </summary>
    Private Sub reSizePicture(ByRef controlObject As System.Windows.Forms.Control)

        Dim po As System.Windows.Forms.PictureBox = controlObject
        Try
            Dim b As New Bitmap(po.Image)
            Dim n As New Bitmap(controlObject.Width, controlObject.Height)
            Dim g As Graphics = Graphics.FromImage(n)
            g.DrawImage(b, 0, 0, n.Width + 1, n.Height + 1)
            g.Dispose()
            b.Dispose()
            Dim old As Image = po.Image
            po.Image = n
            old.Dispose()

        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Refits the main form (record 0) and then the form f. It needs recordOriginalSizes to have
    ''' run and currentZoomSize to be set. It ends by copying currentZoomSize into previousZoomSize,
    ''' which getScaled uses as the base for the next call.
    ''' </summary>
    Public Sub resizeForm(ByRef f As System.Windows.Forms.Form)

        On Error GoTo error_handler

        Dim fixSizes(1) As Single
        fixSizes(0) = 0
        fixSizes(1) = 0
        ' fixSizes(0) adds 10 pixels to the height and fixSizes(1) adds 8 to the width, only below
        ' zoom 0.81.
        If currentZoomSize < 0.81 Then
            fixSizes(0) = 10
            fixSizes(1) = 8
        End If

        Dim q As Int32
        With topForm
            'form fitting calculations
            Dim startingX As Int32 = originalSizes(0).left + Int(0.5 * originalSizes(0).width)
            Dim startingY As Int32 = originalSizes(0).top + Int(0.5 * originalSizes(0).height)

            Dim endingX As Int32 = .Left + Int(0.5 * .Width)
            Dim endingY As Int32 = .Top + Int(0.5 * .Height)

            'topForm fitting

            .Width = originalSizes(0).width * currentZoomSize + fixSizes(1)
            .Height = originalSizes(0).height * currentZoomSize + fixSizes(0)

            If currentZoomSize = 1 Then
                .Top = originalSizes(0).top
                .Left = originalSizes(0).left
            Else
                ' per is half the growth, so the form grows evenly about its recorded centre. E.g.
                ' height 600, top 100, zoom 1.2, not moved: per = 0.5 * (720 - 600) = 60, so Top =
                ' 40. Negative results are clamped to 0.
                Dim per As Single
                per = originalSizes(0).height
                per = 0.5 * (per * currentZoomSize - per)
                .Top = originalSizes(0).top - Int(per) + (endingY - startingY)
                If .Top < 0 Then .Top = 0
                per = originalSizes(0).width
                per = 0.5 * (per * currentZoomSize - per)
                .Left = originalSizes(0).left - Int(per) + (endingX - startingX)
                If .Left < 0 Then .Left = 0
            End If

            'top Form contorols
            For q = 0 To .Controls.Count - 1
                .Controls(q).Width = originalSizes(0).widths(q) * currentZoomSize
                .Controls(q).Height = originalSizes(0).heights(q) * currentZoomSize
                ' Mode 0 with index 0 reads originalSizes(0).fontSize, which recordOriginalSizes
                ' sets from the main form's font.
                .Controls(q).Font = getChangeFont(My.Forms.topForm.Controls(q).Font, 0, 0, 0)
                .Controls(q).Left = originalSizes(0).lefts(q) * currentZoomSize
                .Controls(q).Top = originalSizes(0).tops(q) * currentZoomSize
            Next



        End With

        ' other form siz change
        Dim n As Integer
        Dim i As Integer
        n = 1
        Dim found As Boolean = False
        ' The search starts at 1 because index 0 is the main form; names are compared without
        ' regard to case.
        Do While Not found And n <= UBound(originalSizes)
            If UCase(originalSizes(n).formName) = UCase(f.Name) Then
                i = n
                found = True
            End If
            n = n + 1
        Loop
        If Not found Then
            MsgBox("ReSizeFormError")
        End If
        f.Width = originalSizes(i).width * currentZoomSize
        f.Height = originalSizes(i).height * currentZoomSize
        'resize the controls
        For q = 0 To f.Controls.Count - 1
            ' Index q assumes f has the same number and order of direct children as the instance
            ' recorded for this form.
            f.Controls(q).Width = originalSizes(i).widths(q) * currentZoomSize
            f.Controls(q).Height = originalSizes(i).heights(q) * currentZoomSize
            f.Controls(q).Left = originalSizes(i).lefts(q) * currentZoomSize
            f.Controls(q).Top = originalSizes(i).tops(q) * currentZoomSize
            ' Mode 1 with index q takes that control's own recorded font size from fontSizes.
            f.Controls(q).Font = getChangeFont(f.Controls(q).Font, i, 1, q)
            If InStr(UCase(f.Controls(q).ToString), ".PICTUREBOX") > 0 Then
                reSizePicture(f.Controls(q))
            End If
            If f.Controls(q).Controls.Count > 0 Then
                reSizeSubControls(f.Controls(q), i, 0)
            End If
        Next
        previousZoomSize = currentZoomSize
        Exit Sub
error_handler:
        MsgBox("ClassReSize:ResizeForm::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Fonts whose family name contains "MICROSOFT" come back unchanged. Any other font is replaced
    ''' by Courier New for Courier families and Times New Roman for all the rest. The size comes
    ''' from the recorded base given by mode and the current zoom band.
    ''' </summary>
    Public Function getChangeFont(ByRef cf As System.Drawing.Font, ByVal targetIndex As Int32, ByVal mode As Int32, ByVal subIndex As Int32) As System.Drawing.Font

        On Error GoTo error_handler

        If InStr(UCase(cf.Name), "MICROSOFT") > 0 Then Return cf
        Dim ft As System.Drawing.Font
        Dim fn As String
        If InStr(UCase(cf.Name), "COURIER") > 0 Then
            fn = "Courier New"
        Else
            fn = "Times New Roman"
        End If
        Dim fs As System.Drawing.FontStyle
        ' Only bold and bold-italic survive; italic alone becomes Regular, and underline or
        ' strikeout are dropped.
        If cf.Bold Then fs = FontStyle.Bold Else fs = FontStyle.Regular
        If cf.Bold And cf.Italic Then
            fs = FontStyle.Bold Or FontStyle.Italic
        End If
        Dim ofSize As Single
        ' Mode 0 reads the form-level fontSize and mode 1 reads fontSizes(subIndex), or 9.75 when
        ' subIndex is negative. Any other mode reads a subControls entry.
        If mode = 0 Then
            ofSize = originalSizes(targetIndex).fontSize
        ElseIf mode = 1 Then
            If subIndex < 0 Then
                ofSize = 9.75
            Else
                ofSize = originalSizes(targetIndex).fontSizes(subIndex)
            End If
        Else
            ofSize = originalSizes(targetIndex).subControls(subIndex).fontSize
        End If
        Dim fSize As Single
        ' Sizes snap to fixed steps per zoom band instead of scaling; only below zoom 0.81 they are
        ' scaled down. An 11 pt font at zoom 1.15 becomes 14.25 pt.
        If currentZoomSize < 0.81 Then
            ' E.g. a 12 pt base at zoom 0.75 gives 10.2 pt.
            fSize = ofSize * 0.85
        ElseIf currentZoomSize < 1.1 Then
            If ofSize < 10 Then
                fSize = 9.75
            ElseIf ofSize < 12.1 Then
                fSize = 12
            ElseIf ofSize < 14.3 Then
                fSize = 14.25
            ElseIf ofSize < 16 Then
                fSize = 15.75
            Else
                fSize = 11.25
            End If
        ElseIf currentZoomSize < 1.21 Then
            If ofSize < 10 Then
                fSize = 12
            ElseIf ofSize < 16 Then
                fSize = 14.25
            ElseIf ofSize < 18.1 Then
                fSize = 15.75
            Else
                fSize = 11.25
            End If
        Else
            ' At zoom 1.21 and above, e.g. a 9.75 pt base becomes 14.25 and a 13 pt base 15.75.
            If ofSize < 10 Then
                fSize = 14.25
            ElseIf ofSize < 12.1 Then
                fSize = 15.75
            ElseIf ofSize < 15 Then
                fSize = 15.75
            ElseIf ofSize < 18.1 Then
                fSize = 18
            Else
                fSize = 12

            End If
        End If

        ' A new Font is built on every call; the font passed in is not disposed here.
        ft = New System.Drawing.Font(fn, fSize, fs)
        Return ft

error_handler:
        MsgBox("ClassResize:GetChangeFont::" & Err.Description)


    End Function
    ''' <summary>
    ''' Rescales from the zoom last applied to the current one, and Int truncates. E.g. 201 going
    ''' from 1.2 to 1 gives 167.5, then 167.
    ''' </summary>
    Private Function getScaled(ByVal x As Integer) As Integer
        Dim p As Single
        p = x / previousZoomSize
        p = p * currentZoomSize
        getScaled = Int(p)
    End Function
    ''' <summary>
    ''' Appends the direct children of c to the form's subControls, then recurses into each child
    ''' that has children of its own.
    ''' </summary>
    Private Sub recurseControls(ByRef c As Control, ByVal targetIndex As Int32)

        On Error GoTo error_handler

        Dim elBounds As Int32 = UBound(originalSizes(targetIndex).subControls)
        Dim ecCount As Int32 = c.Controls.Count
        Dim ubOffset As Integer
        ' An upper bound of 0 is the single placeholder slot made in recordOriginalSizes, so
        ' writing starts at index 0 over it. Otherwise entries go after the last one. E.g. a first
        ' container with 3 children fills 0 to 2, and a next one with 2 children fills 3 and 4.
        If elBounds = 0 Then
            ubOffset = 0
            ReDim Preserve originalSizes(targetIndex).subControls(elBounds + ecCount - 1)
        Else

            ReDim Preserve originalSizes(targetIndex).subControls(elBounds + ecCount)
            ubOffset = elBounds + 1
        End If
        Dim q As Int32
        ' Slots for all of c's children are reserved before any recursion, so nested calls append
        ' after them and never hit indexes this loop still writes.
        For q = 0 To c.Controls.Count - 1
            originalSizes(targetIndex).subControls(ubOffset + q).width = c.Controls(q).Width
            originalSizes(targetIndex).subControls(ubOffset + q).height = c.Controls(q).Height
            originalSizes(targetIndex).subControls(ubOffset + q).top = c.Controls(q).Top
            originalSizes(targetIndex).subControls(ubOffset + q).left = c.Controls(q).Left
            originalSizes(targetIndex).subControls(ubOffset + q).subControlName = c.Controls(q).Name
            originalSizes(targetIndex).subControls(ubOffset + q).fontSize = c.Controls(q).Font.Size
            If c.Controls(q).Controls.Count > 0 Then
                recurseControls(c.Controls(q), targetIndex)
            End If
        Next

        Exit Sub

error_handler:
        MsgBox("ClassResize:recurseControls::" & Err.Description)

    End Sub


    ''' <summary>
    ''' Records the main form tF at index 0. It then creates an instance of each other form type in
    ''' tF's assembly, reads its design-time layout and disposes it.
    ''' </summary>
    Public Sub recordOriginalSizes(ByRef tF As System.Windows.Forms.Form)

        Dim frms As List(Of System.Windows.Forms.Form) = New List(Of Form)
        Dim t As System.Type = System.Type.GetType("System.Windows.Forms.Form")

        'add the main form to the list

        originalSizesLoaded = True
        ' ReDim without Preserve discards any earlier records, so each call rebuilds the table
        ' from scratch.
        ReDim originalSizes(0)
        originalSizes(0).width = tF.Width
        originalSizes(0).height = tF.Height
        originalSizes(0).left = tF.Left
        originalSizes(0).top = tF.Top
        originalSizes(0).fontSize = tF.Font.Size
        ReDim originalSizes(0).widths(tF.Controls.Count - 1)
        ReDim originalSizes(0).heights(tF.Controls.Count - 1)
        ReDim originalSizes(0).lefts(tF.Controls.Count - 1)
        ReDim originalSizes(0).tops(tF.Controls.Count - 1)
        ' A one-slot placeholder that recurseControls overwrites on its first append.
        ReDim originalSizes(0).subControls(0)

        Dim q As Int32
        For q = 0 To tF.Controls.Count - 1

            originalSizes(0).widths(q) = tF.Controls(q).Width
            originalSizes(0).heights(q) = tF.Controls(q).Height
            originalSizes(0).lefts(q) = tF.Controls(q).Left
            originalSizes(0).tops(q) = tF.Controls(q).Top

            Dim hasMoreControls As Boolean = tF.Controls(q).Controls.Count > 1
            If hasMoreControls Then
                recurseControls(tF.Controls(q), 0)
            End If

        Next

        'get the rest of the forms from the assembly
        Dim assi As Reflection.Assembly
        Dim tis As System.Type()
        Dim i As Integer = 0
        Dim formIndex As Integer = 0
        ' Forms are found by reflection over the assembly that defines tF's type.
        assi = tF.GetType().Assembly
        tis = assi.GetTypes
        Dim myInstance As System.Windows.Forms.Form

        While i < tis.Length
            Dim ti As Type = tis(i)
            If Not (ti Is Nothing) And ti.Name <> "IFilter" And _
               ti.Name <> "IClassFactory" Then
                Try   ' Problems with certain dll

                    ' Matching the base type's name admits only types derived directly from Form.
                    If ti.BaseType IsNot Nothing AndAlso ti.BaseType.ToString = "System.Windows.Forms.Form" Then
                        ' The parameterless constructor runs the designer's setup, giving
                        ' design-time sizes; the instance is never shown.
                        myInstance = Activator.CreateInstance(ti)
                        If Len(myInstance.Name) = 0 Then
                            myInstance.Name = ti.Name
                            MsgBox(myInstance.Name)
                        End If
                        ' The form named topForm is skipped because index 0 already holds the main
                        ' form.
                        If UCase(myInstance.Name) <> UCase("topForm") Then
                            formIndex = formIndex + 1
                            ReDim Preserve originalSizes(formIndex)
                            originalSizes(formIndex).formName = myInstance.Name
                            originalSizes(formIndex).height = myInstance.Height
                            originalSizes(formIndex).width = myInstance.Width
                            originalSizes(formIndex).fontSize = myInstance.Font.Size
                            ReDim originalSizes(formIndex).widths(myInstance.Controls.Count - 1)
                            ReDim originalSizes(formIndex).heights(myInstance.Controls.Count - 1)
                            ReDim originalSizes(formIndex).lefts(myInstance.Controls.Count - 1)
                            ReDim originalSizes(formIndex).tops(myInstance.Controls.Count - 1)
                            ReDim originalSizes(formIndex).subControls(0)
                            ReDim originalSizes(formIndex).fontSizes(myInstance.Controls.Count - 1)

                            Dim j As Integer
                            For j = 0 To myInstance.Controls.Count - 1
                                originalSizes(formIndex).widths(j) = myInstance.Controls(j).Width
                                originalSizes(formIndex).heights(j) = myInstance.Controls(j).Height
                                originalSizes(formIndex).tops(j) = myInstance.Controls(j).Top
                                originalSizes(formIndex).lefts(j) = myInstance.Controls(j).Left
                                originalSizes(formIndex).fontSizes(j) = myInstance.Controls(j).Font.Size
                                Dim hasMoreControls As Boolean = myInstance.Controls(j).Controls.Count > 1
                                If hasMoreControls Then
                                    recurseControls(myInstance.Controls(j), formIndex)
                                End If
                            Next

                        End If
                        ' Every created instance is disposed after reading, including the skipped
                        ' topForm, to free its resources.
                        myInstance.Dispose()
                        myInstance = Nothing

                    End If


                Catch
                    ' A failure on one type shows its name and the current form count, and the
                    ' loop moves on to the next type.
                    MsgBox(ti.Name & " " & formIndex)
                End Try

            End If

            i = i + 1
        End While
    End Sub

End Class
