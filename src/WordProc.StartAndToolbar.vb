' Sets up the editor form and handles its file opening, clipboard copying, stored-text undo and
' toolbar toggles, all working on the rich text box rtb. On load the form sizes and centres
' itself, fills the font and size combos and picks a default font. The handlers share state held
' outside this file, such as rpfile, fext, startme, the three stack slots, linenum and the stat
' style flags. A toolbar toggle is on when its button is painted LightBlue and off when it copies
' brushlight's colour. Other code reads those colours back, most of all the Enter key handler. A
' file open sets startme to 0 while loading and back to 1 afterwards.
Imports System.IO
Imports System.Drawing.Text

Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two-dimensional: the first index runs 0 to 3 and the second 0 to 3000, so it holds 4 × 3001
    ''' strings.
    ''' </summary>
    Public bram(3, 3000) As String ' all ascii text, 0 index array
    ''' <summary>
    ''' Same layout as bram but smaller: 4 × 501 strings.
    ''' </summary>
    Public tram(3, 500) As String ' all ascii text, 0 index array
    Public PrintPageSettings As New System.Drawing.Printing.PageSettings
    Public PrintFont As New Font("Arial", 10) 'default font - depends on your computer
    ''' <summary>
    ''' Five Longs, indexes 0 to 4.
    ''' </summary>
    Public scloc(4) As Long
    Public dic As New Dictionary(Of String, String)
    ''''''''''''''''''''''''''''''''''''

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub WordProc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        findhide() 'in loadstart
        startme = 0
        ' This width is always replaced by 850 in both branches below; only the height depends on
        ' the screen.
        Me.Width = 900
        ' Example: a working area 1080 high takes the first branch, giving a height of 880; one
        ' 900 high gives 800.
        If Screen.PrimaryScreen.WorkingArea.Height > 1000 Then
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 200
            Me.Width = 850
        Else
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 100
            Me.Width = 850
        End If
        ' Centres the form, e.g. a working area 1920 wide gives Left = (1920 − 850) / 2 = 535.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        bramload() 'cnames module also
        tramload() 'cnames module also
        ' With an empty box these indents apply at the caret, so typed text starts with 15-pixel
        ' margins.
        rtb.SelectionIndent = 15
        rtb.SelectionRightIndent = 15
        ' Must follow the box setup because getfonttouse, reached from here, sets
        ' rtb.SelectionFont.
        loadcombos()


        'find/replace
        ToolTip1.SetToolTip(txtfind, "Put Input to Find Search for")
        ToolTip2.SetToolTip(txtreplace, "Put Text to Replace found text with")
        'individually used for not next toolbar
        ToolTip3.SetToolTip(Cut, "Left Click for Text, Right Click to include style")

        ToolTip4.SetToolTip(FormatBrush, "Format Brush - stays active red till clicked again")

        ToolTip5.SetToolTip(Store, "3 Levels of Store -Undo")
        ToolTip5.SetToolTip(Undo, "3 Levels of Store -Undo")

        ToolTip6.SetToolTip(cmdlarge, "Makes all font sizes 17 point")

        ToolTip7.SetToolTip(cmdplus, "Make Font Larger or Smaller by 1 point")
        ToolTip7.SetToolTip(cmdminus, "Make Font Larger or Smaller by 1 point")

        ToolTip8.SetToolTip(Bulletrtf, "RTF Bullet, not universal")
        ToolTip9.SetToolTip(Bullet, "Bullet, Universal Asterisk")

        ToolTip10.SetToolTip(LineNumber, "Line Numbering, Universal text")
        ToolTip11.SetToolTip(cmdptab, "Add tab indent for new paragraphs")
        goleft()

    End Sub
    ''' <summary>
    ''' Fills the font list before the size list, so getfonttouse can search installed names; the
    ''' sizes 6 to 72 give 67 entries.
    ''' </summary>
    Public Sub loadcombos()
        fontfamily()
        Dim a As Byte
        For a = 6 To 72 'as many entries as you wish
            cbosize.Items.Add(a)

        Next
        getfonttouse()
    End Sub

    ''' <summary>
    ''' Tries Times New Roman, then Arial, then Calibri, then Microsoft Sans Serif, and the first
    ''' one installed wins through the GoTo. Example: a machine without Times New Roman but with
    ''' Arial gets Arial at 17 points. If none are found, pick stays empty and the combos and font
    ''' are left as they were. Any exception is swallowed.
    ''' </summary>
    Public Sub getfonttouse()
        Try
            Dim x As Long = cbofont.Items.Count

            Dim pick As String = ""
            Dim aa As Long
            For aa = 0 To x - 1
                If cbofont.Items.Item(aa) = "Times New Roman" Then
                    pick = "Times New Roman"
                    GoTo finish
                End If
            Next
            For aa = 0 To x - 1
                If cbofont.Items(aa) = "Arial" Then
                    pick = "Arial"
                    GoTo finish
                End If

            Next

            For aa = 0 To x - 1
                If cbofont.Items(aa) = "Calibri" Then
                    pick = "Calibri"
                    GoTo finish
                End If

            Next


            For aa = 0 To x - 1
                If cbofont.Items(aa) = "Microsoft Sans Serif" Then
                    pick = "Microsoft Sans Serif"
                    GoTo finish
                End If

            Next

finish:
            If pick <> "" Then
                statfont = pick
                statsize = 17
                cbofont.Text = pick
                cbosize.Text = "17"
                rtb.SelectionFont = New Font(statfont, 17, FontStyle.Regular)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds the name of every installed font family in the order the collection returns them.
    ''' </summary>
    Public Sub fontfamily()

        Dim allFontFamilies As System.Drawing.Text.InstalledFontCollection _
     = New System.Drawing.Text.InstalledFontCollection
        ' Get a list of all the font families (family variable is a FontFamily).
        For Each family As FontFamily In allFontFamilies.Families
            cbofont.Items.Add(family.Name)

        Next

    End Sub

    ''' <summary>
    ''' Finds the last dot by calling InStr again just past each hit until it returns 0. Example:
    ''' "C:\docs\a.b.rtf" has its last dot at 12 of 15, so fext = ".rtf" and fnameonly =
    ''' "C:\docs\a.b". Empty input, or input with no dot, sets fext to ".zzz" and leaves fnameonly
    ''' unchanged.
    ''' </summary>
    Public Sub getext(s1 As Object)
        'reliable extension proc.well tested
        'filename variable, extension variable called fext including "."
        ':reliable function for extension of filename   
        Dim lr As Long
        Dim llast As Long
        Dim lloc As Long
        llast = 0
        lr = Len(s1)
        If lr = 0 Then
            fext = ".zzz"
            Exit Sub
        End If
        lloc = 1
Agetp:
        lloc = InStr(lloc, s1, ".", lr) 'case is nocompareconstant)
        If lloc > 0 Then
            llast = lloc
            lloc = lloc + 1
            GoTo Agetp
        End If
        If llast > 0 Then
            fext = Mid(s1, llast, (lr - llast + 1))
            fnameonly = Mid(s1, 1, (llast - 1))
            Exit Sub
        End If
        fext = ".zzz"
Afound:
    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        'button dealing with file open needing file type and add path to file 
        'dlg is the file dialog
        Try

            Dim dlg As New OpenFileDialog
            ' Kept so the image and refused-type branches can put rpfile back to the document
            ' still shown.
            Dim oldfile As String = rpfile
            dlg.Filter = "rtf Files|*.rtf|txt files|*.txt|all files|*.*"
            dlg.Title = "Select an rtf or text File"
            If dlg.ShowDialog() = DialogResult.OK Then
                startme = 0 'lets us change text without reset save held, set =1 till later
                rpfile = dlg.FileName 'Used with readrtf stream command when loading rtb
                getnamepath()
                'this sets fname = dlg.FileName all shifts later
                getext(fname)
                If fext = "" Then
                    makenew()
                    If InStr(1, rpfile, ".rtf", CompareMethod.Text) > 0 Then
                        ' LoadFile without a stream type reads the file as RTF.
                        rtb.LoadFile(dlg.FileName)

                    ElseIf InStr(1, rpfile, ".txt", CompareMethod.Text) > 0 Then
                        rtb.LoadFile(dlg.FileName, RichTextBoxStreamType.PlainText)
                    ElseIf InStr(1, rpfile, ".csv", CompareMethod.Text) > 0 Then
                        rtb.LoadFile(dlg.FileName, RichTextBoxStreamType.PlainText)
                    Else
                        rtb.LoadFile(dlg.FileName, RichTextBoxStreamType.PlainText)
                    End If

                Else ' this is an extension specific file load
                    ' Lowercasing makes the checks below case-insensitive, so ".RTF" loads as rich
                    ' text; any extension not listed falls to the plain-text load at the end.
                    fext = smallletters(fext)
                    If fext = ".rtf" Then
                        makenew()
                        rtb.LoadFile(dlg.FileName)
                    ElseIf fext = ".txt" Or fext = ".csv" Then
                        makenew()
                        rtb.LoadFile(dlg.FileName, RichTextBoxStreamType.PlainText)


                    ElseIf fext = ".jpg" Or fext = ".jpeg" Or fext = ".bmp" Or fext = ".gif" Or fext = ".png" Or fext = ".ico" Then
                        MsgBox("This seems to be an image you are loading.  We will switch to the image load routine.  Please try again.", MsgBoxStyle.Information, _
                            "Load Software Routing")
                        ' Exit Try skips the SkipIt steps, but startme is still set to 1 after the
                        ' Try.
                        imageload()
                        rpfile = oldfile
                        Exit Try
                    ElseIf fext = ".doc" Or fext = ".docx" Or fext = ".cpt" Or fext = ".pdf" Or fext = ".wrk" Or fext = ".mp3" Then
                        MsgBox("Sorry, we cannot load this type of file.  If it is an image, try 'Insert' for loading image from a file", MsgBoxStyle.Information, _
                            "Load Software Routing")
                        rpfile = oldfile
                        Exit Try

                    Else ' with text we are not discriminating yet  
                        makenew()
                        rtb.LoadFile(dlg.FileName, RichTextBoxStreamType.PlainText)

                    End If
                End If
                ' Emptying all three store slots stops Undo from bringing back text from the
                ' previous document.
                stack1 = ""  ' should be here and rtblen.text should begin with ""
                stack2 = ""
                stack3 = ""
            Else
                Exit Try
            End If
SkipIt:
            ' A cancelled dialog, an image or a refused file leaves before these lines, so the
            ' title, rpfile and the saved state stay those of the document in the box.
            savelength() 'rtbsavelength=rtb.textlength
            ' Selecting everything applies the indents to the whole loaded document; setting the
            ' length to 0 then leaves the caret at the end.
            rtb.SelectAll()
            rtb.SelectionIndent = 15
            rtb.SelectionRightIndent = 15
            rtb.SelectionLength = 0
            Me.Text = "cysarex RTF Composer  Loaded file = " & rpfile
            rtb.Focus()

        Catch ex As Exception
            ' Shows the message, and startme ends up at 1 either way because of the line after the
            ' Try.
            MsgBox("Exception for open file software: " & ex.Message)
            startme = 1
        End Try
        startme = 1
    End Sub

    Public Sub readclipboardtext()
        ' Replaces the current selection, or inserts at the caret when nothing is selected.
        rtb.SelectedText = My.Computer.Clipboard.GetText()
    End Sub

    Private Sub UndoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UndoToolStripMenuItem.Click
        rtb.Undo()
    End Sub

    Private Sub RedoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RedoToolStripMenuItem.Click
        rtb.Redo()
    End Sub

    Private Sub ClipText_Click(sender As Object, e As EventArgs) Handles ClipText.Click
        textonly()
    End Sub

    ''' <summary>
    ''' With no selection the whole text is copied; otherwise only the selection is. Setting
    ''' SelectionLength to 0 afterwards leaves the caret at the selection's start.
    ''' </summary>
    Public Sub textonly()
        If rtb.SelectionLength = 0 Then rtb.SelectionStart = 0 : rtb.SelectAll() 'select everything in control
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(rtb.SelectedText)
        rtb.SelectionLength = 0
        MsgBox("Done!  The request should be on the computer clipboard." & vbLf & "Use 'ctrl v' to paste it where you wish it", MsgBoxStyle.Information, "Clipboard Memory")
    End Sub
    Private Sub ClipRTF_Click(sender As Object, e As EventArgs) Handles ClipRTF.Click
        rtfclip()
    End Sub
    ''' <summary>
    ''' Like textonly, but it copies SelectedRtf through SetText as ordinary text, so what pastes
    ''' elsewhere is the RTF markup itself, and no message is shown.
    ''' </summary>
    Public Sub rtfclip()
        If rtb.SelectionLength = 0 Then rtb.SelectionStart = 0 : rtb.SelectAll() 'select everything in control
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(rtb.SelectedRtf)
        rtb.SelectionLength = 0

    End Sub

    ''' <summary>
    ''' Pops the newest stored RTF into the box and shifts the others up. Example: slots A, B, C
    ''' become box = A and slots B, C, "".
    ''' </summary>
    Private Sub Undo_Click(sender As Object, e As EventArgs) Handles Undo.Click
        If stack1 = "" Then
            MsgBox("Sorry, You have no orevious stored text", MsgBoxStyle.Critical)
        Else
            rtb.Rtf = stack1
            stack1 = stack2
            stack2 = stack3
            stack3 = ""
        End If
    End Sub

    ' bullet stuff-----------
    Private Sub Bulletrtf_Click(sender As Object, e As EventArgs) Handles Bulletrtf.Click
        ' Turning this mode on switches off the other four paragraph modes so only one is active.
        ' The RTF bullet itself is applied later by the Enter handler; turning the mode off clears
        ' it at the selection.
        If Bulletrtf.BackColor = brushlight.BackColor Then
            Bulletrtf.BackColor = Color.LightBlue
            LineNumber.BackColor = brushlight.BackColor
            Bullet.BackColor = brushlight.BackColor
            cmdpar.BackColor = brushlight.BackColor
            cmdptab.BackColor = brushlight.BackColor


        Else
            Bulletrtf.BackColor = brushlight.BackColor
            rtb.SelectionBullet = False
        End If
        rtb.Focus()

    End Sub

    Private Sub Bullet_Click_1(sender As Object, e As EventArgs) Handles Bullet.Click
        If Bullet.BackColor = brushlight.BackColor Then
            Bullet.BackColor = Color.LightBlue
            LineNumber.BackColor = brushlight.BackColor
            Bulletrtf.BackColor = brushlight.BackColor
            cmdpar.BackColor = brushlight.BackColor
            cmdptab.BackColor = brushlight.BackColor
            ' Turning on asterisk bullets also removes any RTF bullet at the selection.
            rtb.SelectionBullet = False
        Else
            Bullet.BackColor = brushlight.BackColor
        End If
        rtb.Focus()

    End Sub


    Private Sub LineNumber_Click(sender As Object, e As EventArgs) Handles LineNumber.Click
        If LineNumber.BackColor = brushlight.BackColor Then
            LineNumber.BackColor = Color.LightBlue
            Bulletrtf.BackColor = brushlight.BackColor
            Bullet.BackColor = brushlight.BackColor
            cmdpar.BackColor = brushlight.BackColor
            cmdptab.BackColor = brushlight.BackColor
            rtb.SelectionBullet = False
            Dim response As String = InputBox("Start with line 1? or give us a starting number", "Line Numbering", "1")
            ' A blank or non-numeric answer, or Cancel, which returns "", starts the numbering at 1.
            If Not IsNumeric(response) Then response = "1"
            ' Int rounds down, so "2.7" starts at 2 and "-2.5" at -3.
            linenum = Int(response) 'using global memory linenum
        Else
            LineNumber.BackColor = brushlight.BackColor

        End If
        rtb.Focus()

    End Sub

    Private Sub rtb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles rtb.KeyPress
        ' Only Enter adds anything. SendKeys queues its keys, so they arrive after the Enter
        ' itself and land at the start of the new line.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Checked in a fixed order, so if several buttons were blue only the first match acts:
            ' asterisk bullet, then spaces, then tab, then line number, then RTF bullet.
            If Bullet.BackColor = Color.LightBlue Then
                ' In SendKeys, + means Shift, so this sends space, Shift+8 and space, which gives
                ' " * " on a US layout.
                System.Windows.Forms.SendKeys.Send(" +8 ")
            ElseIf cmdpar.BackColor = Color.LightBlue Then
                System.Windows.Forms.SendKeys.Send("     ")
            ElseIf cmdptab.BackColor = Color.LightBlue Then
                System.Windows.Forms.SendKeys.Send(vbTab)
            ElseIf LineNumber.BackColor = Color.LightBlue Then
                ' Str puts a leading space before positive numbers, so linenum 3 gives "  3. "
                ' with two spaces, and the counter then moves to 4.
                Dim a As String = (" " + Str(linenum) + ". ")
                linenum = linenum + 1
                System.Windows.Forms.SendKeys.Send(a)
            Else
                If Bulletrtf.BackColor = Color.LightBlue Then
                    rtb.SelectionBullet = True
                End If
            End If
        End If
Digout:

    End Sub
    Private Sub Bold_Click(sender As Object, e As EventArgs) Handles Bold.Click
        If Bold.BackColor = brushlight.BackColor Then
            Bold.BackColor = Color.LightBlue
            ' The flag is set before dostyle is called, so dostyle is called with the new value.
            statbold = 1
        Else
            Bold.BackColor = brushlight.BackColor
            statbold = 0
        End If
        dostyle()
        rtb.Focus()

    End Sub

    Private Sub Italics_Click(sender As Object, e As EventArgs) Handles Italics.Click
        If Italics.BackColor = brushlight.BackColor Then
            Italics.BackColor = Color.LightBlue
            statitalics = 1
        Else
            Italics.BackColor = brushlight.BackColor
            statitalics = 0
        End If
        dostyle()
        rtb.Focus()

    End Sub

    Private Sub Underline_Click(sender As Object, e As EventArgs) Handles Underline.Click
        If Underline.BackColor = brushlight.BackColor Then
            Underline.BackColor = Color.LightBlue
            statunderline = 1
        Else
            Underline.BackColor = brushlight.BackColor
            statunderline = 0
        End If
        dostyle()
        rtb.Focus()

    End Sub

    Private Sub Strikeout_Click(sender As Object, e As EventArgs) Handles Strikeout.Click
        If Strikeout.BackColor = brushlight.BackColor Then
            Strikeout.BackColor = Color.LightBlue
            statstrikethru = 1
        Else
            Strikeout.BackColor = brushlight.BackColor
            statstrikethru = 0
        End If
        dostyle()
        rtb.Focus()

    End Sub

    ''' <summary>
    ''' Keeps the face and size shown in the combos but drops every style from the selection; Int
    ''' fails if the size box holds non-numeric text.
    ''' </summary>
    Private Sub Normal_Click(sender As Object, e As EventArgs) Handles Normal.Click
        Dim statfont1 As String = cbofont.Text
        Dim statsize1 As Integer = Int(cbosize.Text)
        clearboldetc()
        rtb.SelectionFont = New Font(statfont1, statsize1, FontStyle.Regular)
    End Sub
    ''' <summary>
    ''' Resets the four style flags and their button colours together, so the toolbar matches the
    ''' flags.
    ''' </summary>
    Public Sub clearboldetc()
        statbold = 0
        statitalics = 0
        statunderline = 0
        statstrikethru = 0
        Bold.BackColor = brushlight.BackColor
        Italics.BackColor = brushlight.BackColor
        Underline.BackColor = brushlight.BackColor
        Strikeout.BackColor = brushlight.BackColor
    End Sub

End Class
