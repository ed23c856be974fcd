' Editing and formatting handlers for the form's RichTextBox rtb. Toolbar toggles treat the back
' colour of brushlight as "off" and Color.LightBlue (Red for FormatBrush) as "on", so the buttons'
' colours are the only record of their state. getformat reads the selection's font into the shared
' nstyle and stat fields, and giveformat builds a Font back from those same fields. RTFconvert
' walks the raw RTF held in smain, using the shared positions xpoint and xpoint0: getligand2
' isolates each control word and removeligand cuts it out. Saving, case conversion, a three-slot
' RTF stack and HTML export to the clipboard make up the rest.
Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the tram table with replacement pairs: tram(1, k) holds the text to look for and
    ''' tram(2, k) its replacement. Entries run from k = 0 upward; tram(0, k) is never written here.
    ''' </summary>
    Sub tramload()
        Dim ncount As Integer
        ncount = 0
        ' tramax is zeroed first and only set at the end, so during the fill it does not count the
        ' rows already written.
        tramax = 0
        tram(1, ncount) = "i"
        tram(2, ncount) = "I"
        ncount += 1
        tram(1, ncount) = "i'm"
        tram(2, ncount) = "I'm"
        ncount += 1
        tram(1, ncount) = "Im"
        tram(2, ncount) = "I'm"
        ncount += 1
        tram(1, ncount) = "im"
        tram(2, ncount) = "I'm"
        ncount += 1
        tram(1, ncount) = "dont"
        tram(2, ncount) = "don't"
        ncount += 1
        tram(1, ncount) = "didnt"
        tram(2, ncount) = "didn't"
        ncount += 1
        tram(1, ncount) = "wont"
        tram(2, ncount) = "won't"
        ncount += 1
        tram(1, ncount) = "cant"
        tram(2, ncount) = "can't"
        ncount += 1
        tram(1, ncount) = "couldnt"
        tram(2, ncount) = "couldn't"
        ncount += 1
        tram(1, ncount) = "wouldnt"
        tram(2, ncount) = "wouldn't"
        ncount += 1
        tram(1, ncount) = "shouldnt"
        tram(2, ncount) = "shouldn't"
        ncount += 1
        tram(1, ncount) = "tho"
        tram(2, ncount) = "though"
        ncount += 1
        tram(1, ncount) = "isnt"
        tram(2, ncount) = "isn't"
        ncount += 1
        tram(1, ncount) = "wasnt"
        tram(2, ncount) = "wasn't"
        ncount += 1
        tram(1, ncount) = "doesnt"
        tram(2, ncount) = "doesn't"
        ncount += 1
        tram(1, ncount) = "underware"
        tram(2, ncount) = "underwear"
        ncount += 1
        tram(1, ncount) = "aint"
        tram(2, ncount) = "ain't"
        ncount += 1
        tram(1, ncount) = "mens"
        tram(2, ncount) = "men's"
        ncount += 1
        tram(1, ncount) = "womens"
        tram(2, ncount) = "women's"
        ncount += 1
        tram(1, ncount) = "&"
        tram(2, ncount) = "and"
        ncount += 1
        tram(1, ncount) = "@"
        tram(2, ncount) = "at"
        ncount += 1
        tram(1, ncount) = "idk"
        tram(2, ncount) = "I don't know"
        ncount += 1
        tram(1, ncount) = "lol"
        tram(2, ncount) = "(laughing)"
        ncount += 1
        tram(1, ncount) = "surprize"
        tram(2, ncount) = "surprise"
        ncount += 1
        tram(1, ncount) = "surprized"
        tram(2, ncount) = "surprised"
        ncount += 1
        tram(1, ncount) = "surprizing"
        tram(2, ncount) = "surprising"
        ncount += 1
        tram(1, ncount) = "whilst"
        tram(2, ncount) = "while"
        ncount += 1
        tram(1, ncount) = "maam"
        tram(2, ncount) = "ma'am"
        ncount += 1
        tram(1, ncount) = "ie"
        tram(2, ncount) = "that is"
        ncount += 1
        tram(1, ncount) = "eg"
        tram(2, ncount) = "for example"
        ncount += 1
        ' From here the pairs move a closing quote, either the plain double quote or the Chr(148)
        ' character, to after the punctuation mark that follows it; for example a quote followed
        ' by "." becomes "." followed by the quote.
        tram(1, ncount) = """."
        tram(2, ncount) = "."""
        ncount += 1
        tram(1, ncount) = Chr(148) & "."
        tram(2, ncount) = "." & Chr(148)
        ncount += 1
        tram(1, ncount) = """?"
        tram(2, ncount) = "?" & """"
        ncount += 1
        tram(1, ncount) = Chr(148) & "?"
        tram(2, ncount) = "?" & Chr(148)
        ncount += 1
        tram(1, ncount) = """!"
        tram(2, ncount) = "!" & """"
        ncount += 1
        tram(1, ncount) = Chr(148) & "!"
        tram(2, ncount) = "!" & Chr(148)
        ncount += 1
        tram(1, ncount) = ""","
        tram(2, ncount) = ","""
        ncount += 1
        tram(1, ncount) = Chr(148) & ","
        tram(2, ncount) = "," & Chr(148)
        ncount += 1
        ' These two drop a period that directly follows "?" or "!", so "?." becomes "?".
        tram(1, ncount) = "?."
        tram(2, ncount) = "?"
        ncount += 1
        tram(1, ncount) = "!."
        tram(2, ncount) = "!"
        ncount += 1
        ' With the 40 pairs above, tramax ends as 40, so valid entries sit at indices 0 to tramax
        ' - 1.
        tramax = ncount
        Exit Sub
    End Sub

    ''' <summary>
    ''' Alignment buttons act as a radio group: pressing an "off" button lights it, turns the other
    ''' two off and aligns the selection. Pressing a lit button only turns it off; the selection
    ''' keeps its alignment.
    ''' </summary>
    Private Sub cmdleft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdleft.Click
        ' handles left button
        If cmdleft.BackColor = brushlight.BackColor Then
            cmdleft.BackColor = Color.LightBlue
            cmdright.BackColor = brushlight.BackColor
            cmdcenter.BackColor = brushlight.BackColor
            rtb.SelectionAlignment = HorizontalAlignment.Left
        Else
            cmdleft.BackColor = brushlight.BackColor
        End If
        ' Focus goes back to rtb so typing continues in the editor, not on the button.
        rtb.Focus()
    End Sub

    ''' <summary>
    ''' Same toggle as cmdleft_Click, with center alignment.
    ''' </summary>
    Private Sub cmdcenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcenter.Click
        ' handles center button
        If cmdcenter.BackColor = brushlight.BackColor Then
            cmdcenter.BackColor = Color.LightBlue
            cmdright.BackColor = brushlight.BackColor
            cmdleft.BackColor = brushlight.BackColor
            rtb.SelectionAlignment = HorizontalAlignment.Center
        Else
            cmdcenter.BackColor = brushlight.BackColor
        End If
        rtb.Focus()
    End Sub

    ''' <summary>
    ''' Same toggle as cmdleft_Click, with right alignment.
    ''' </summary>
    Private Sub cmdright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdright.Click
        ' handles right button
        If cmdright.BackColor = brushlight.BackColor Then
            cmdright.BackColor = Color.LightBlue
            cmdleft.BackColor = brushlight.BackColor
            cmdcenter.BackColor = brushlight.BackColor
            rtb.SelectionAlignment = HorizontalAlignment.Right
        Else
            cmdright.BackColor = brushlight.BackColor
        End If
        rtb.Focus()
    End Sub

    Private Sub ConvertElim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertElim.Click
        ' Mode 1 strips the control words that begin with \sa, \sb or \cb (paragraph spacing and
        ' background colour).
        RTFconvert(1)
    End Sub

    ''' <summary>
    ''' flg selects what getligand2 strips: 1 removes \sa, \sb and \cb words, while 2 and 3 handle
    ''' \par. The shared fields smain, xpoint and xpoint0 carry the state between the three
    ''' routines.
    ''' </summary>
    Sub RTFconvert(ByVal flg)
        ' This deletes selected RTF language elements from the text.
        Dim s2 As String
        Dim smainlen As Long
        ' smain is a working copy of the RTF, and xpoint is a 1-based position into it, as Mid and
        ' InStr expect.
        smain = rtb.Rtf
        xpoint = 1
        While True
            ' The length is read again on every pass because removeligand shortens smain while the
            ' scan is running.
            smainlen = Len(smain)
            If xpoint > smainlen Then Exit While
            s2 = Mid(smain, xpoint, 1)
            ' At a backslash, getligand2 moves xpoint itself: past the element, or back to where a
            ' removed element began. Any other character is simply stepped over.
            If s2 = "\" Then
                getligand2(flg)
            Else
                xpoint += 1
            End If
        End While
        ' Writing smain back makes the RichTextBox parse the edited RTF again; the new content is
        ' only displayed after this line.
        rtb.Rtf = smain
    End Sub

    ''' <summary>
    ''' Isolates the control word that starts at the backslash at xpoint. The word ends at the next
    ''' space or the next backslash, whichever comes first, and the delimiter itself is not part of
    ''' it. Example: at "\sa200\sl276", the next backslash gives slig = "\sa200".
    ''' </summary>
    Sub getligand2(ByVal flg)
        ' finds next RTF element to expose.
        Dim xleft As Long
        Dim xleft2 As Long
        Dim s As String
        Dim slig As String
        slig = ""
        xleft = InStr(xpoint, smain, " ", CompareMethod.Text)
        ' The search starts at xpoint + 1 so the backslash at xpoint is not found again.
        xleft2 = InStr(xpoint + 1, smain, "\", CompareMethod.Text)
        ' Zero means "not found" for InStr. If only one delimiter exists it is used; if both exist
        ' the nearer one wins.
        If xleft = 0 Then
            xleft = xleft2
        ElseIf xleft2 = 0 Then
            xleft2 = xleft
        ElseIf xleft2 < xleft Then
            xleft = xleft2
        End If
        ' With no delimiter left, the rest of smain is not treated as an element, and the scan
        ' just steps one character.
        If xleft = 0 Then
            xpoint += 1
            slig = ""
            Exit Sub
        End If
        slig = Mid(smain, xpoint, xleft - xpoint)
        While True
            Dim smainlen As Integer
            Dim mval As Integer
            smainlen = Len(slig)
            ' Trailing CR and LF codes (13 and 10) are peeled off one at a time, but at least one
            ' character is always kept.
            mval = Asc(Mid(slig, smainlen, 1))
            If (mval = 10 Or mval = 13) And smainlen > 1 Then
                slig = Mid(slig, 1, smainlen - 1)
            Else
                Exit While
            End If
        End While
        ' The dropped line end stays in smain, so the element ends where slig does.
        xleft = xpoint + Len(slig)
        ' xpoint0 marks where the element begins and xpoint now points just past it; removeligand
        ' cuts the range between them.
        xpoint0 = xpoint
        xpoint = xleft
        If flg = 1 Then
            ' Only the first three characters are compared, so a word such as "\sa200" matches
            ' along with its numeric parameter.
            s = Mid(slig, 1, 3)
            If s = "\sa" Then
                removeligand(s, slig)
                Exit Sub
            ElseIf s = "\sb" Then
                removeligand(s, slig)
                Exit Sub
            ElseIf s = "\cb" Then
                removeligand(s, slig)
                Exit Sub
            End If
        ElseIf flg = 2 Or flg = 3 Then
            ' The comparison is exact, so longer words such as "\pard" are left alone.
            If slig = "\par" Or slig = "\par " Then
                If xpoint + 5 < Len(smain) Then
                    xleft = InStr(xpoint, smain, "\par", CompareMethod.Text)
                    ' The test asks whether another "\par" starts fewer than 5 characters after
                    ' the current one, at or after xpoint.
                    If xleft - xpoint < 5 And xleft >= xpoint Then
                        ' Mode 3 keeps this \par when another follows closely, and moves past its
                        ' four characters.
                        If flg = 3 Then
                            xpoint += 4
                            Exit Sub
                        Else
                            ' In mode 2, both positions move past the second "\par" before
                            ' removeligand runs.
                            xpoint = xleft + 4
                            xpoint0 = xpoint
                        End If
                    End If
                End If
                s = slig
                removeligand(s, slig)
            End If
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Cuts the characters from xpoint0 up to xpoint - 1 out of smain. It then moves xpoint back by
    ''' the element's length so that scanning resumes at the character that followed the element.
    ''' </summary>
    Sub removeligand(ByVal s, ByVal ligand)
        ' removes the RTF element from the string.
        Dim ligandlen As Long
        Dim smainlen As Long
        ligandlen = Len(ligand)
        smainlen = Len(smain)
        ' Example: xpoint0 = 10 and slig = "\sa200" (6 characters) give xpoint = 16; characters 1
        ' to 9 and 16 to the end are kept, and xpoint becomes 10 again.
        smain = Mid(smain, 1, xpoint0 - 1) + Mid(smain, xpoint, smainlen - xpoint + 1)
        xpoint -= ligandlen
        Exit Sub
    End Sub


    Private Sub WordProc_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' handles the resize of the screen
        rtb.Width = Me.Width - 25
        rtb.Height = Me.Height - 130
        Exit Sub
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        ' handles cut by menubar
        cutme()
    End Sub

    Private Sub Cut_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cut.MouseDown
        ' handles cut by taskbar
        If rtb.SelectionLength = 0 Then
            MsgBox("Sorry ... this only works if you hihglighted text before using it", MsgBoxStyle.Critical, "Cut Concern")
            Exit Sub
        End If
        ' An empty selection is rejected before either routine runs. The right button uses
        ' cutrtfstyle, the left a plain-text cut.
        If e.Button = MouseButtons.Right Then
            cutrtfstyle()
        Else
            cutme()
        End If
    End Sub

    Sub cutme()
        ' does cut
        texttoclipboard()
        ' Only plain text reaches the clipboard before the selection is deleted, so the cut text
        ' loses its formatting. The caret is set again so its format can be read.
        rtb.SelectedText = ""
        rtb.SelectionLength = 0
    End Sub

    Sub texttoclipboard()
        ' The clipboard is cleared first, so with no selection it ends up empty instead of keeping
        ' older content.
        My.Computer.Clipboard.Clear()
        If rtb.SelectedText <> "" Then
            My.Computer.Clipboard.SetText(rtb.SelectedText)
        End If
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        ' handles copy
        texttoclipboard()
    End Sub

    ''' <summary>
    ''' The first press stores the selection's font and colour and turns the button red. The next
    ''' press only switches it back to "off" and keeps the stored format.
    ''' </summary>
    Private Sub FormatBrush_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatBrush.Click
        ' handles 'FormatBrush' button
        If FormatBrush.BackColor = brushlight.BackColor Then
            formattestinput()
            FormatBrush.BackColor = Color.Red
        Else
            FormatBrush.BackColor = brushlight.BackColor
        End If
        rtb.Focus()
    End Sub

    Sub formattestinput()
        ' input routine for FormatBrush
        SelectedFont = rtb.SelectionFont
        selectedcolor = rtb.SelectionColor
    End Sub

    ''' <summary>
    ''' Applies the captured font and colour to the current selection. It then refreshes the stat
    ''' fields through getformat and shows the name, size and colour in the toolbar controls.
    ''' </summary>
    Sub formattestoutput()
        ' displaying of selected font.
        Dim smallfont As String
        rtb.SelectionFont = SelectedFont
        rtb.SelectionColor = selectedcolor
        getformat()
        cbofont.Text = statfont
        ' Str puts a leading space before a non-negative number, and leadblanks is applied to that
        ' result before it goes into cbosize.
        smallfont = Str(statsize)
        smallfont = leadblanks(smallfont)
        txtcolor.Text = ColorTranslator.ToHtml(rtb.SelectionColor)
        ' startme is held at 0 while cbosize.Text changes and then set back to 1; Timer1_Tick also
        ' sets it to 1.
        startme = 0
        cbosize.Text = smallfont
        startme = 1
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        rtb.SelectionStart = 0
        rtb.SelectAll()
    End Sub

    ''' <summary>
    ''' fpath keeps the trailing path separator ("\" on Windows, "/" here). Example: "C:\docs\a.rtf"
    ''' gives fpath "C:\docs\" and fname "a.rtf". With no separator, both are left as they were.
    ''' </summary>
    Sub getnamepath()
        ' sets global variables.  Gets the path of file.
        Dim cnter, xd, xx As Long
        xx = Len(rpfile)
        cnter = 0
        xd = 0
        While True
            ' cnter steps one past the separator found last, so the next InStr searches after it,
            ' and xd ends at the last separator in rpfile.
            cnter += 1
            If cnter > xx Then Exit While
            cnter = InStr(cnter, rpfile, System.IO.Path.DirectorySeparatorChar, CompareMethod.Text)
            If cnter = 0 Then Exit While
            xd = cnter
        End While
        If xd <> 0 Then
            fpath = Mid(rpfile, 1, xd)
            ' The requested length runs one past the end of the string, and Mid returns only what
            ' is there.
            fname = Mid(rpfile, xd + 1, (xx - xd) + 1)
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        saveme()
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        savenow()
        ' Save is disabled after any attempt, including one that opened the dialog and was
        ' cancelled.
        SaveToolStripMenuItem.Enabled = False
    End Sub

    Sub saveme()
        ' saves data of richtextbox to file
        Try
            Dim saveFileDialog1 As New SaveFileDialog
            ' With a current file, the dialog opens on its folder and name; otherwise the dialog's
            ' defaults are used.
            If rpfile <> "" Then
                getnamepath()
                saveFileDialog1.FileName = fname
                saveFileDialog1.InitialDirectory = fpath

            End If
            saveFileDialog1.Filter = "rtf Files|*.rtf|txt files|*.txt"
            saveFileDialog1.Title = "Save an rtf or text File"
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' rpfile and the title change before the write, so if SaveFile throws they already
                ' name the new file and savelength is not reached.
                rpfile = saveFileDialog1.FileName
                Me.Text = "cysarex RTF Composer  Loaded file = " + rpfile
                ' CompareMethod.Text makes ".RTF" match too; the test looks for the text anywhere
                ' in the path, not only at the end.
                If InStr(1, rpfile, ".rtf", CompareMethod.Text) > 0 Then
                    rtb.SaveFile(saveFileDialog1.FileName, RichTextBoxStreamType.RichText)
                Else
                    rtb.SaveFile(saveFileDialog1.FileName, RichTextBoxStreamType.PlainText)
                End If
                ' Only a save that happened counts the text as saved; Cancel changes nothing.
                savelength()
            End If
        Catch ex As Exception
            MsgBox("Exception 'saveme()': " + ex.Message)
        End Try
    End Sub

    Sub savenow()
        ' If rpfile<>'' save rtb to that file. If rpfile='', call saveme()
        Try
            ' getnamepath leaves fpath unchanged when rpfile has no separator, so this check then
            ' relies on whatever fpath held before.
            getnamepath()
            If rpfile = "" Or fpath = "" Then
                saveme()
            Else
                ' As in saveme: a path containing ".rtf", in any case, is written as RTF, any other as plain text.
                If InStr(1, rpfile, ".rtf", CompareMethod.Text) > 0 Then rtb.SaveFile(rpfile, RichTextBoxStreamType.RichText) Else rtb.SaveFile(rpfile, RichTextBoxStreamType.PlainText)
                Me.Text = "cysarex RTF Composer  Loaded file = " + rpfile
                savelength()
            End If
        Catch ex As Exception
            MsgBox("Exception 'savenow()': " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes n characters from smain starting at 1-based position m. Example: m = 3 and n = 2
    ''' turn "abcdefg" into "ab" &amp; "efg" = "abefg".
    ''' </summary>
    Sub loseligand(ByVal m, ByVal n)
        Dim lengthdata As Long
        lengthdata = Len(smain)
        smain = Mid(smain, 1, m - 1) + Mid(smain, m + n, (lengthdata - m - n) + 1)
    End Sub

    ''' <summary>
    ''' One-shot start-up timer: it disables itself after its first tick.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '  Timer1 used to give focus to richtext in order to allow cursor on start
        rtb.Focus()
        ' savelength records the loaded text as the saved baseline before any editing.
        savelength()
        startme = 1
        Timer1.Enabled = False
    End Sub
    Sub progressstart()
        ' The "/" divisions give Doubles that are rounded when assigned to the integer position.
        ' Example: rtb Left 10, Width 500 and bar Width 100 give Left = 10 + 250 - 50 = 210.
        ProgressBar1.Left = rtb.Left + (rtb.Width / 2) - (ProgressBar1.Width / 2)
        ProgressBar1.Top = rtb.Top + (rtb.Height / 2) - (ProgressBar1.Height / 2)
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
    End Sub

    ''' <summary>
    ''' Reads the format of the first selected character into nstyle and the stat fields. It also
    ''' lights the Bold, Italics, Underline and Strikeout buttons that apply, after first setting
    ''' all four to "off".
    ''' </summary>
    Sub getformat()
        ' used in richtexbox when selection is made on the screen.
        ' information about selection is gathered into variables.
        Try
            Dim ns As Integer
            nstyle = 0 : statbold = 0
            statitalics = 0 : statunderline = 0
            statstrikethru = 0
            Bold.BackColor = brushlight.BackColor
            Italics.BackColor = brushlight.BackColor
            Underline.BackColor = brushlight.BackColor
            Strikeout.BackColor = brushlight.BackColor

            ' The selection length is saved so it can be restored after being narrowed to one
            ' character.
            ns = Len(rtb.SelectedText)
            ' Where no character follows (end of the text), the format is read at the caret.
            If rtb.SelectionStart < rtb.TextLength Then rtb.SelectionLength = 1
            ' The FontStyle values are 1, 2, 4 and 8, so their sum is a bit mask: bold with
            ' underline gives nstyle = 5, which is the case giveformat maps back to Bold Or
            ' Underline.
            If rtb.SelectionFont.Bold Then
                nstyle = FontStyle.Bold
                Bold.BackColor = Color.LightBlue
            End If
            If rtb.SelectionFont.Italic Then
                nstyle += FontStyle.Italic
                Italics.BackColor = Color.LightBlue
            End If
            If rtb.SelectionFont.Underline Then
                nstyle += FontStyle.Underline
                Underline.BackColor = Color.LightBlue
            End If
            If rtb.SelectionFont.Strikeout Then
                nstyle += FontStyle.Strikeout
                Strikeout.BackColor = Color.LightBlue
            End If
            statfont = rtb.SelectionFont.Name
            statsize = rtb.SelectionFont.Size
            ' statcolor holds the HTML form of the colour, as written by ColorTranslator.ToHtml.
            statcolor = ColorTranslator.ToHtml(rtb.SelectionColor)
            ' Restores the caller's selection length; the start was never changed.
            rtb.SelectionLength = ns
        Catch ex As Exception
            MsgBox("Exception 'getformat()': " + vbCrLf + ex.ToString())
        End Try
    End Sub

    Sub giveformat()
        ' puts format selection on richtext 
        ' Used when new format applied to a portion of the form. in this routine
        '   the selected portion gets the general formatting rules applied to it.
        ' It does not put on Color.
        Try
            ' Empty or zero fields fall back to what the toolbar shows. Val returns 0 for
            ' non-numeric text, and a size of 0 makes the Font constructor throw.
            If statfont = "" Then
                statfont = cbofont.Text
            End If
            If statsize = 0 Then
                statsize = Val(cbosize.Text)
            End If
            ' Each case spells out the flags for one nstyle value from 0 to 15. Any other value
            ' leaves the selection's font unchanged.
            Select Case nstyle
                Case 0
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Regular)
                Case 1
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Bold)
                Case 2
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Italic)
                Case 3
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Bold Or FontStyle.Italic)
                Case 4
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Underline)
                Case 5
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Bold Or FontStyle.Underline)
                Case 6
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Italic Or FontStyle.Underline)
                Case 7
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
                Case 8
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Strikeout)
                Case 9
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Bold Or FontStyle.Strikeout)
                Case 10
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Italic Or FontStyle.Strikeout)
                Case 11
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Strikeout)
                Case 12
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Underline Or FontStyle.Strikeout)
                Case 13
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Bold Or FontStyle.Underline Or FontStyle.Strikeout)
                Case 14
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout)
                Case 15
                    rtb.SelectionFont = New Font(statfont, statsize, FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline Or FontStyle.Strikeout)
            End Select
            ' Only the colour box text is updated; the selection keeps its colour.
            txtcolor.Text = statcolor
        Catch ex As Exception
            ' Errors are stored in errm without any message, so a failed font change is silent
            ' here.
            errm = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' cmdpar and cmdptab, the two paragraph-indent modes, exclude each other and the three bullet
    ''' modes. Turning one on also switches bullets off for the selection; turning it off changes
    ''' nothing in the text.
    ''' </summary>
    Private Sub cmdpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpar.Click
        ' paragraph ident button
        If cmdpar.BackColor = brushlight.BackColor Then
            cmdpar.BackColor = Color.LightBlue
            LineNumber.BackColor = brushlight.BackColor
            Bulletrtf.BackColor = brushlight.BackColor
            Bullet.BackColor = brushlight.BackColor
            cmdptab.BackColor = brushlight.BackColor
            rtb.SelectionBullet = False
        Else
            cmdpar.BackColor = brushlight.BackColor
        End If
        rtb.Focus()
    End Sub

    ''' <summary>
    ''' Same toggle as cmdpar_Click, for the tabbed paragraph mode.
    ''' </summary>
    Private Sub cmdptab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdptab.Click
        ' paragraph tabbing button
        If cmdptab.BackColor = brushlight.BackColor Then
            cmdptab.BackColor = Color.LightBlue
            LineNumber.BackColor = brushlight.BackColor
            Bulletrtf.BackColor = brushlight.BackColor
            Bullet.BackColor = brushlight.BackColor
            cmdpar.BackColor = brushlight.BackColor
            rtb.SelectionBullet = False
        Else
            cmdptab.BackColor = brushlight.BackColor
        End If
        rtb.Focus()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub Store_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Store.Click
        ' handles '2 clipboard button
        ' Captures the rtf of the richtextbox and puts the string into a stack, added
        '   to previous information
        add2stack(rtb.Rtf)
    End Sub

    ''' <summary>
    ''' Three-slot history: each call shifts stack1 to stack2 and stack2 to stack3, dropping the old
    ''' stack3. After storing A, B and C, stack1 = C, stack2 = B and stack3 = A.
    ''' </summary>
    Sub add2stack(ByVal s1)
        ' puts string into 'stack'
        stack3 = stack2
        stack2 = stack1
        stack1 = s1
    End Sub

    Private Sub CaseSmall_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaseSmall.Click
        'handles 'small case' button
        Dim s As String = rtb.SelectedText
        Dim x As String = smallletters(s)
        ' Assigning SelectedText replaces the selection with the converted text.
        rtb.SelectedText = x
    End Sub

    ''' <summary>
    ''' Lowercases one character at a time and returns "" for an empty string. The ByRef argument
    ''' itself is not modified.
    ''' </summary>
    Function smallletters(ByRef s) As Object
        ' returns all 'small case' text
        Dim n, mm As Long
        Dim work As String
        Dim y As String
        y = ""
        n = Len(s)
        If n = 0 Then Return y
        For mm = 1 To n
            work = Mid(s, mm, 1)
            work = work.ToLower
            y = y & work
        Next
        Return y
    End Function

    Private Sub CaseCap_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaseCap.Click
        'handles 'large case' button
        Dim s As String = rtb.SelectedText
        Dim x As String = capletters(s)
        rtb.SelectedText = x
    End Sub

    ''' <summary>
    ''' Uppercase counterpart of smallletters, built the same way.
    ''' </summary>
    Function capletters(ByRef s1) As Object
        ' returns all 'Large case' text
        Dim n, mm As Long
        Dim work As String
        Dim y As String
        y = ""
        n = Len(s1)
        If n = 0 Then Return y
        For mm = 1 To n
            work = Mid(s1, mm, 1)
            work = work.ToUpper
            y = y & work
        Next
        Return y
    End Function

    Private Sub CaseTitle_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaseTitle.Click
        ' changes text to 'title case' 
        Dim s As String = rtb.SelectedText
        Dim x As String = titleletters(s)
        rtb.SelectedText = x
    End Sub

    ''' <summary>
    ''' Lowercases the whole text, then capitalises the first letter of each word. Example: "hELLO
    ''' wORLD's" gives "Hello World's", and "3rd" gives "3Rd" because a digit also starts a new
    ''' word.
    ''' </summary>
    Function titleletters(ByRef s1) As Object
        ' turns all capital letters, excepts first letter of each word, into small.
        Dim n, mm As Long
        Dim work As String
        Dim y As String
        Dim charasc As Integer
        Dim mstart As Integer
        y = ""
        ' s1 is ByRef, so this also writes the lowercased text back into the caller's variable.
        s1 = smallletters(s1)
        y = ""
        ' mstart = 1 means the next letter begins a word, and it starts as 1 so the first letter
        ' is capitalised.
        mstart = 1
        n = Len(s1)
        If n = 0 Then Return y
        For mm = 1 To n
            work = Mid(s1, mm, 1)
            charasc = Asc(work)
            ' A word starts after any character outside codes 65 to 122 but the apostrophe, as in
            ' "don't". The symbols between "Z" and "a" count as letters here, and accented letters
            ' count as separators.
            If (charasc < 65 Or charasc > 122) And work <> "'" Then
                mstart = 1
            Else
                If mstart = 1 Then
                    work = work.ToUpper
                    mstart = 0
                End If
            End If
            y = y & work
        Next
        Return y
    End Function

    Private Sub ClipHtml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipHtml.Click
        '  this turns the contents of the richtextbox into an 'html' compatible
        ' text string located in the clipboard.  can be used to create
        ' an email with links, etc...
        Dim s2 As String
        Dim mmstringall As String
        ' The RTF is copied before htmlclipboard runs and written back afterwards, so the editor
        ' shows that copy again.
        s2 = rtb.Rtf
        mmstringall = htmlclipboard()
        rtb.Rtf = s2
        ' Puts the caret at index 1 with nothing selected.
        rtb.SelectionStart = 1
        rtb.SelectionLength = 0
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(mmstringall)
        MsgBox("Done!  The request should be on the computer clipboard." + vbLf + "Use 'ctrl v' to paste it where you wish it", vbOKOnly Or vbInformation, "Clipboard Memory")
        ' The browser control also renders the HTML string, but it stays hidden unless
        ' webhtmlcapture shows it.
        web.DocumentText = mmstringall
        Exit Sub
    End Sub

    ''' <summary>
    ''' Lays the browser control over the editor and shows it, then copies the browser's content
    ''' with keystrokes. SendKeys sends them to whichever control has focus, so web must hold focus
    ''' when they are sent.
    ''' </summary>
    Sub webhtmlcapture()
        ' method used to transfer screen into clipboard memory using 'sendkeys' routine
        ' captures screen from web browser object 
        web.Focus()
        web.Top = rtb.Top
        web.Left = rtb.Left
        web.Width = rtb.Width
        web.Height = rtb.Height
        web.Visible = True

        ' beginning of capture
        My.Computer.Clipboard.Clear()
        web.Focus()
        ' SendWait blocks until each keystroke is processed, so Ctrl+C follows Ctrl+A.
        SendKeys.SendWait("^a")
        SendKeys.SendWait("^c")
    End Sub

    ''' <summary>
    ''' Renders the HTML in the browser control and copies it from there through webhtmlcapture, so
    ''' the clipboard receives what the browser copies, not the HTML string.
    ''' </summary>
    Private Sub mnuclipcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuclipcode.Click
        ' Puts the text in the richtextbox into html code acceptable by some websites for html.
        ' The resultant code is placed into the clipboard for placement where ever it is required.
        Dim s2 As String
        Dim mmstringall As String
        Dim nomore As Long
        s2 = rtb.Rtf
        mmstringall = htmlclipboard()
        web.DocumentText = mmstringall
        rtb.Rtf = s2
        rtb.SelectionStart = 1
        rtb.SelectionLength = 0
        ' in case problems occur with the capture, the user may try it again
        nomore = 0
        ' Yes ends the loop, No captures again and Cancel leaves at once; in every case the
        ' browser is hidden afterwards.
        Do
            webhtmlcapture()
            web.Focus()
            nomore = MsgBox("The resultant html screen below should have text highlighted." + vbLf + _
                            "If not, Sorry, there was a problem.  Choices:" + vbLf + vbLf + _
                            "If highlighted, then Great!  select 'Yes' to continue" + vbLf + _
                            "If it is not, Press 'No' if you wish to try and do it again" + vbLf + vbLf + _
                            "Press 'Cancel' if you just wish to exit", vbYesNoCancel, "Clipboard Memory")
            If nomore = vbCancel Then
                Exit Do
            End If
        Loop Until nomore = vbYes
        web.Visible = False
        Exit Sub
    End Sub

End Class
