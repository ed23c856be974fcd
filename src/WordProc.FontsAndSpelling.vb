' Replaces dictionary words in the rich text box rtb and changes its font, size and style, and
' also shows or edits the document's RTF markup. The spell pass takes a snapshot of the text into
' the shared field smain and reads words from it with getligand. It keeps xpoint on the live box
' and xpoint2 on the snapshot, and swaps each word found as a key in dic for its value. Changes to
' a selection go character by character through changefont, deferred to a Timer3 tick named by
' startupname, while whole-document size changes rewrite each \fs number in the RTF text. The
' shared flag startme is 0 while code fills the toolbar combos, so their change handlers do
' nothing, and the RTF edit commands rely on smain still holding the original markup.
Option Strict Off
Option Explicit On

Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes one pass over the selection, or over the whole text when nothing is selected,
    ''' replacing each word that is a key in dic by its value; m is passed straight to getligand.
    ''' smain is never updated during the pass, so xpoint2 indexes that unchanged snapshot while
    ''' xpoint is the 1-based position in the live box, shifted by each replacement's change in
    ''' length.
    ''' </summary>
    Sub checkspell(ByVal m)
        Dim k, i As Integer
        Dim ligand As String
        Dim llen As Long 'length before period
        Dim cback As Color 'background
        Dim replacestuff As String
        Dim llen2 As Integer
        Dim textlen As Long
        Dim turnon As Byte
        progresstxton()
        If rtb.SelectionLength > 0 Then
            ' In the selection case textlen is the 1-based end of the selection within the box,
            ' because xpoint counts from SelectionStart + 1 and the loop stops once xpoint passes
            ' textlen.
            textlen = Len(rtb.SelectedText) + rtb.SelectionStart
            xpoint0 = rtb.SelectionStart
            xpoint = xpoint0 + 1
            xpoint2 = 1
            smain = rtb.SelectedText 'get all the stuff in the window
            turnon = 1
        Else
            xpoint = 1
            xpoint2 = 1
            xpoint0 = 1
            smain = rtb.Text
            textlen = Len(smain) 'how long is smain
            turnon = 0
        End If
        ' Empty text ends at once; the progress text is still hidden at the end label.
        If textlen = 0 Then GoTo Dbye123456
Dim123:
        If xpoint > textlen Then GoTo Dbye123456
        ' getligand advances xpoint and xpoint2 together over skipped characters and the word, so
        ' afterwards xpoint sits just past the word.
        ligand = getligand(m)
        If ligand = "" Then GoTo Dim123
        If ligand = "I" Or ligand = "I'm" Then
            'ok
        Else
            'i=0 is small change capital to large, i=1 is large chg to small
            i = getcaps(ligand)
            'make everything lowercase to compare
            ligand = smallletters(ligand) 'i=0 is just a return with no change so force it
        End If
        'now do the spell check
        If dic.ContainsKey(ligand) Then
            llen = Len(ligand)
            ' For "teh cat" read from the start, getligand leaves xpoint at 4 on the space, so the
            ' word starts at 0-based 4 - 3 - 1 = 0; the clamps keep the start from going negative.
            If xpoint - llen - 1 < 0 Then 'get lower position of start of name
                rtb.SelectionStart = 0
            Else
                rtb.SelectionStart = xpoint - llen - 1
            End If
            If rtb.SelectionStart < 0 Then rtb.SelectionStart = 0
            rtb.SelectionLength = llen
            cback = rtb.SelectionBackColor 'remember current background color
            rtb.SelectionBackColor = Color.Yellow
            'replace with the next word
            'end of ligand so ignore ending dot or comma for now and see if match in the dictionary
            replacestuff = dic.Item(ligand) 'what is new value for beginning  enclosed
            llen2 = Len(replacestuff) 'get new length
            If llen2 > 0 Then
                ' givecaps runs only when the replacement starts with a character above code 93,
                ' such as a lowercase letter; a value stored with a leading capital or digit is
                ' used as written.
                If Asc(Mid(replacestuff, 1, 1)) > 93 Then
                    givecaps(i, replacestuff)
                End If
            End If
            rtb.Focus()
            ' With askchange at 0 every match is replaced without a prompt.
            If askchange Then
                k = MsgBox("Change to:  " & replacestuff, MsgBoxStyle.YesNoCancel, "Custom Spelling Check")
                rtb.SelectionBackColor = cback 'restore back color
                ' No skips the word at Dbye, and Cancel ends the whole check with askchange still
                ' nonzero.
                If k = vbCancel Then
                    askchange = 2
                    GoTo Dbye123456
                ElseIf k = vbYes Then
                Else
                    GoTo Dbye
                End If
            End If
            rtb.SelectionBackColor = cback 'restore back color
            llen2 = Len(replacestuff)
            ' Moves xpoint past the replacement in the live box, while xpoint2 only steps past the
            ' separator in the unchanged snapshot. Replacing "teh" (3) at xpoint 4 by "their" (5)
            ' gives 4 + 5 - 3 + 1 = 7.
            xpoint = xpoint + llen2 - llen + 1
            xpoint2 = xpoint2 + 1
            If xpoint < 1 Then xpoint = 1
            ' The selection still spans the old word, so assigning SelectedText swaps it for the
            ' new value.
            rtb.SelectedText = replacestuff
            ' textlen follows the change in length so the end test and the final reselection still
            ' cover the same text.
            textlen = textlen + llen2 - llen
            GoTo Dbye123
        Else
            xpoint = xpoint + 1
            xpoint2 = xpoint2 + 1
            GoTo Dim123
        End If
' A declined word: both positions step past the separator and the text is left unchanged.
Dbye:
        xpoint = xpoint + 1
        xpoint2 = xpoint2 + 1
' The color is restored and the selection dropped before the next word is read.
Dbye123:
        rtb.SelectionBackColor = cback
        rtb.SelectionStart = 1
        rtb.SelectionLength = 0
        GoTo Dim123
Dbye123456:

        txtprogress.Visible = False
        ' The old selection is reselected from its start to textlen, which was adjusted for every
        ' replacement, so the changed text stays selected.
        If turnon = 1 Then
            rtb.SelectionStart = xpoint0
            rtb.SelectionLength = textlen - xpoint0
        End If
    End Sub
    ''' <summary>
    ''' Reads the next word from smain starting at xpoint2 and moves xpoint by the same count, so
    ''' the two stay in step. Leading spaces, apostrophes and characters outside codes 65 to 122 are
    ''' skipped. The word is a run of characters in that range and ends at the first other
    ''' character, which is left unread. At the end of smain it returns what it has, or an empty
    ''' string if nothing was read.
    ''' </summary>
    Function getligand(ByVal m)
        'remember m=1 is to make comparison of do not read past period
        Dim totalstring, testligand As String
        Dim scount, c As Integer
        Dim totallen As Long
        Dim aone As String
        Dim prevone As String
        totalstring = ""
        scount = 0
        'to prevent backwards motion must make sure that string length is q: character
getnowagain:
        totallen = Len(smain)
        If xpoint2 < 1 Then xpoint2 = 1
        aone = Mid(smain, xpoint2, 1) 'get char at current position
        'look two ahead to prevent crash looking at very last character
        testligand = ""
        ' testligand is the next character, or empty at the last one, so the apostrophe test never
        ' reads past the end.
        If xpoint2 < totallen Then testligand = Mid(smain, xpoint2 + 1, 1)
        If aone = "" Then GoTo ldbye
        c = Asc(aone) 'get ascii of character
        ' With m = 1, a sentence mark right after a double quote (code 34 or 148) comes back as a
        ' two-character token of quote and mark, and a period right after ? or ! comes back
        ' together with that mark. m then holds the previous character's code, so later loops in
        ' this call skip these checks.
        If m = 1 Then
            If aone = "." Or aone = "?" Or aone = "!" Or aone = "," Then
                If xpoint2 > 1 Then
                    m = Asc(Mid(smain, xpoint2 - 1, 1))
                    If m = 34 Or m = 148 Then
                        totalstring = Chr(m) & aone
                        xpoint = xpoint + 1 'extra for quote ending
                        xpoint2 = xpoint2 + 1
                        GoTo ldbye
                    End If
                End If
            End If
            If aone = "." Then
                If xpoint2 > 1 Then
                    prevone = Mid(smain, xpoint2 - 1, 1)
                    If prevone = "?" Or prevone = "!" Then
                        totalstring = prevone & aone
                        xpoint = xpoint + 1 'extra for quote ending
                        xpoint2 = xpoint2 + 1
                        GoTo ldbye
                    End If
                End If
            End If
        End If
        ' A space ends a word already begun; before the first letter it is skipped.
        If aone = " " Then
            If scount Then GoTo ldbye
            xpoint = xpoint + 1
            xpoint2 = xpoint2 + 1
            GoTo getnowagain
        End If
        If aone = "'" Then
            'allow apostrophe if letter already there.  if no letter yet then ignore 
            If scount = 0 Then
                xpoint = xpoint + 1
                xpoint2 = xpoint2 + 1
                GoTo getnowagain
            End If
            ' In "don't" the apostrophe is kept since t follows; in "dogs' " the space after it
            ' ends the word "dogs" without the apostrophe.
            If testligand <> "" AndAlso Asc(testligand) > 64 Then
                totalstring = totalstring + aone
                scount = scount + 1
                xpoint = xpoint + 1
                xpoint2 = xpoint2 + 1
                GoTo getnowagain
            Else
                GoTo ldbye
            End If
        End If
        ' Digits and punctuation end a begun word or are skipped, just as spaces are.
        If c < 65 Or c > 122 Then
            If scount Then GoTo ldbye
            xpoint = xpoint + 1
            xpoint2 = xpoint2 + 1
            GoTo getnowagain
        End If
        ' Here c is always within 65 to 122, so the character joins the word.
        If c > 64 Then 'no caps (check caps before m=2)
            totalstring = totalstring + aone
            scount = scount + 1
            xpoint = xpoint + 1
            xpoint2 = xpoint2 + 1
            GoTo getnowagain
        End If
        xpoint = xpoint + 1
        xpoint2 = xpoint2 + 1
        GoTo getnowagain
ldbye:
        Return totalstring
    End Function
    ''' <summary>
    ''' Chains the passes in this order; spellcheck shows its own prompt and closing message before
    ''' textonly runs.
    ''' </summary>
    Private Sub mnuseveral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuseveral.Click
        makenewpaste()
        fixspell()
        britamerican()
        spellcheck()
        textonly()
    End Sub
    ''' <summary>
    ''' A click in the text sets the find button back to FIND and refreshes the toolbar from the
    ''' format at the caret.
    ''' </summary>
    Private Sub rtb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtb.Click
        cmdfind.Text = "FIND"
        showstatus()
    End Sub
    ''' <summary>
    ''' Fills the font, size and color controls from the values getformat leaves in statfont,
    ''' statsize and statcolor, holding startme at 0 so the combo handlers, which act only when it
    ''' is 1, don't apply these values back to the text.
    ''' </summary>
    Sub showstatus()
        'turn off
        startme = 0
        clearboldetc()
        getformat()
        cbofont.Text = statfont
        cbosize.Text = Str(statsize)
        txtcolor.Text = statcolor
        getbutcolor()
        'turn back on
        startme = 1
    End Sub

    ''' <summary>
    ''' Sets every size in the document to 17 points; sizeonly2 writes it as \fs34, since RTF sizes
    ''' are in half-points.
    ''' </summary>
    Private Sub cmdlarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdlarge.Click
        startme = 0
        cbosize.Text = "17"
        startme = 1
        sizeonly2(cbosize.Text)
    End Sub

    ''' <summary>
    ''' Without a selection every \fs number in the RTF grows by 2 half-points, which is one point;
    ''' with a selection each selected character grows by 1 point through changefont.
    ''' </summary>
    Private Sub cmdplus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdplus.Click
        If rtb.SelectionLength = 0 Then
            sizeadd(2)
            showstatus()
            Exit Sub
        End If
        sizeonlycode(1)
    End Sub

    ''' <summary>
    ''' The same as the plus button, one point smaller.
    ''' </summary>
    Private Sub cmdminus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdminus.Click
        If rtb.SelectionLength = 0 Then
            sizeadd(-2)
            showstatus()
            Exit Sub
        End If
        sizeonlycode(-1)
    End Sub
    ''' <summary>
    ''' The same reset to 17 points as the large button.
    ''' </summary>
    Private Sub ConvertReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertReset.Click
        startme = 0
        cbosize.Text = "17"
        startme = 1
        sizeonly2(cbosize.Text)
    End Sub
    ''' <summary>
    ''' Sets all text to Times New Roman 16 regular and leaves the caret at the start with nothing
    ''' selected.
    ''' </summary>
    Sub makereadable2()
        rtb.SelectionStart = 0
        rtb.SelectionLength = Len(rtb.Text)
        rtb.SelectionFont = New Font("Times New Roman", 16, FontStyle.Regular)
        rtb.SelectionLength = 0
        rtb.SelectionStart = 0
    End Sub
    ''' <summary>
    ''' Shows the RTF markup as plain text until the message box is closed, then reloads the markup
    ''' kept in smain, so the document returns as it was.
    ''' </summary>
    Private Sub mnushowrtf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnushowrtf.Click
        startme = 0
        smain = rtb.Rtf
        rtb.Clear()
        rtb.Text = smain
        makereadable2()
        MsgBox("Just hit Okay to return to original Screen", MsgBoxStyle.Critical, "Return Time")
        rtb.Clear()
        rtb.Rtf = smain
        startme = 1
    End Sub
    ''' <summary>
    ''' Puts the RTF markup in the box as editable text and keeps the original markup in smain for
    ''' the return command, which reloads whatever smain holds at that time.
    ''' </summary>
    Private Sub EditRTFCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditRTFCodeToolStripMenuItem.Click
        startme = 0
        smain = rtb.Rtf
        rtb.Clear()
        rtb.Text = smain
        makereadable2()
        startme = 1
    End Sub
    Private Sub SaveRTFCodeAfterEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveRTFCodeAfterEditToolStripMenuItem.Click
        startme = 0
        ' smain takes the edited text here, so a return after a save reloads this text rather than
        ' the original markup.
        smain = rtb.Text
        rtb.Clear()
        ' The edited text is parsed as RTF; text that is not valid RTF makes the Rtf setter throw,
        ' and the edited text is then put back for another try.
        Try
            rtb.Rtf = smain
        Catch ex As Exception
            rtb.Text = smain
            MsgBox("Exception 'SaveRTFCodeAfterEdit': " + ex.Message)
        End Try
        startme = 1
    End Sub
    Private Sub ReturnAfterEditNoSaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnAfterEditNoSaveToolStripMenuItem.Click
        startme = 0
        rtb.Rtf = smain
        startme = 1
    End Sub
    ''' <summary>
    ''' Sets every font size at once by rewriting the RTF text: s1 is in points and each \fs number
    ''' becomes twice it. The scan finds each "\fs" with a case-insensitive InStr, reads up to four
    ''' digits after it and splices in the new value; a run of five or more digits ends the scan.
    ''' </summary>
    Sub sizeonly2(ByVal s1)
        Dim s10 As Long
        Dim la, length As Long
        Dim cx As Integer
        xpoint = 1
        xpoint0 = 1
        smain = rtb.Rtf
        length = Len(smain)
        s10 = Val(s1)
        ' "12" gives 24, Str turns it into " 24" with a sign space, and the space is stripped to
        ' "24".
        s10 = s10 * 2
        s1 = Str(s10)
        cx = Len(s1)
        If Mid(s1, 1, 1) = " " And cx > 1 Then s1 = Mid(s1, 2, cx - 1) 'get rid of leading space
        s10 = xpoint
getagain:
        If s10 >= length Then GoTo dbyenow
        s10 = InStr(s10, smain, "\fs", CompareMethod.Text)
        If s10 = 0 Then GoTo dbyenow
        la = s10 + 3
bagit:
        cx = Asc(Mid(smain, la, 1))
        If cx > 47 And cx < 58 Then
            la = la + 1
            If la > s10 + 8 Then GoTo dbyenow
            GoTo bagit
        End If
        If la > 0 And (la - s10) < 8 Then
            ' Keeps everything through "\fs" (s10 is the backslash), then the new value, then the
            ' text after the old digits. A word with no digits there, such as "\fswiss", stays.
            If la > s10 + 3 Then smain = Mid(smain, 1, s10 + 2) & s1 & Mid(smain, la, length - la + 1)
            ' The new value can be longer than the old one, and smain with it.
            length = Len(smain)
            ' Scanning resumes at la, which is past the "\fs" just handled, so the same one isn't
            ' found again.
            s10 = la
            GoTo getagain
        End If
dbyenow:
        ' Changes made before an early stop are still loaded.
        rtb.Rtf = smain
        Exit Sub
    End Sub

    Private Sub cbofont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbofont.SelectedIndexChanged
        If startme = 1 Then fontselection()
    End Sub
    ''' <summary>
    ''' Yes changes the whole document and No sets the font at the caret. Cancel changes nothing.
    ''' </summary>
    Sub fontselection()
        Dim m As Integer
        If rtb.SelectionLength = 0 Then
            m = MsgBox("FONT TYPE" & vbLf & vbLf & "YES: Change Whole Document Font Type?" & vbLf & _
                       "NO: Just Set the New Font Type at this Point" & vbLf & _
                       "CANCEL:  Do Nothing, but Leave This Routine", MsgBoxStyle.YesNoCancel, "Font Size Area to Change")
            ' Yes goes through fontonly, which with nothing selected walks every character of the
            ' text.
            If m = vbYes Then
                If startme = 1 Then fontonly()
            ElseIf m = vbNo Then
                getformat()
                statfont = cbofont.Text
                giveformat()
            End If
        Else
            If startme = 1 Then fontonly()
        End If
        rtb.Focus()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reads the current format with getformat, replaces one part of it and writes it back with
    ''' giveformat, so the other parts are kept. The selection's color is saved before and put back
    ''' after, when the selection has one.
    ''' </summary>
    Sub changefont(ByVal n, ByVal m)
        'n = 1 is font type: n=2 is font size: n=3 is font style:
        'n = 4 is change relative font size plus or minus: m is amount
        If rtb.SelectionColor <> Nothing Then selectedcolor = rtb.SelectionColor
        getformat()
        If n = 1 Then
            statfont = cbofont.Text
        ElseIf n = 2 Then
            statsize = Val(cbosize.Text)
        ElseIf n = 3 Then
            nstyle = m
        ElseIf n = 4 Then
            ' n = 4 with m = 1 turns a 12-point character into 13 and shows " 13" in cbosize, with
            ' startme at 0 so the size handler doesn't act.
            statsize = statsize + m 'can be neg or pos
            startme = 0
            cbosize.Text = Str(statsize)
            startme = 1
        End If
        giveformat()
        If rtb.SelectionColor <> Nothing Then rtb.SelectionColor = selectedcolor
        Exit Sub
    End Sub
    ''' <summary>
    ''' Only records the job as "font" and starts Timer3; the work runs in Timer3_Tick after this
    ''' handler has returned.
    ''' </summary>
    Sub fontonly()
        progresstxton()
        startupname = "font"
        Timer3.Enabled = True
        Exit Sub
    End Sub
    ''' <summary>
    ''' Gives the font in cbofont to each character of the selection, or of the whole text, one at a
    ''' time: a one-character selection is moved along by SelectionStart, and changefont(1, 0) is
    ''' called only where the name differs. The loop stops once errm is non-empty, and that message
    ''' is shown at the end.
    ''' </summary>
    Sub fontonlycode()
        Dim oldlen, oldlen2 As Long
        Dim slen As String
        Dim afont As String
        Dim k As Long
        Dim turnon As Byte 'if = 1 then turn on otherwise ignore
        errm = ""
        progresstxton()
        If rtb.SelectionLength > 0 Then
            oldlen = rtb.SelectionStart
            oldlen2 = Len(rtb.SelectedText)
            rtb.SelectionLength = 1
            xpoint0 = oldlen
            slen = oldlen + oldlen2
            turnon = 1
        Else
            oldlen = 0
            rtb.SelectionLength = 1
            slen = Len(rtb.Text)
            turnon = 0
        End If
        afont = cbofont.Text
        ' slen is the end index; for a selection of 5 characters from 10, k runs from 10 to 14.
        For k = oldlen To slen - 1
            If errm <> "" Then Exit For
            rtb.SelectionStart = k
            ' A character with no SelectionFont is left as it is.
            If rtb.SelectionFont IsNot Nothing Then
                statfont = rtb.SelectionFont.Name
                If statfont <> afont Then
                    changefont(1, 0)
                End If
            End If
        Next
        ' A selection is restored with its old length, slen - xpoint0; otherwise the caret goes to
        ' the start.
        If turnon = 1 Then
            rtb.SelectionStart = xpoint0
            rtb.SelectionLength = slen - xpoint0
        Else
            rtb.SelectionStart = 0
            rtb.SelectionLength = 0
        End If
        txtprogress.Visible = False
        If errm <> "" Then
            MsgBox(errm, MsgBoxStyle.Critical, "Error Found in Process")
            errm = ""
        End If
        Exit Sub
    End Sub


    ''' <summary>
    ''' The timer is disabled first, so each job named in startupname runs once; any other name does
    ''' nothing.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Timer3.Enabled = False
        If startupname = "font" Then
            fontonlycode()
        ElseIf startupname = "fsize" Then
            sizeonlycode(0)
        ElseIf startupname = "fstyle" Then
            boldstylecode()
        End If
    End Sub
    ''' <summary>
    ''' With m = 0 each character of the selection, or of the whole text, is set to the size in
    ''' cbosize, skipping those already at it; with any other m each one changes by m points from
    ''' its own size.
    ''' </summary>
    Sub sizeonlycode(ByVal m)
        Dim oldlen, oldlen2 As Long
        Dim sen As String
        Dim ssize As Double 'size needed
        Dim nlen As Long
        Dim turnon As Byte 'if = 1 then turn on otherwise ignore
        errm = ""
        progresstxton()
        If rtb.SelectionLength > 0 Then
            oldlen = rtb.SelectionStart
            oldlen2 = Len(rtb.SelectedText)
            rtb.SelectionLength = 1
            xpoint0 = oldlen
            sen = oldlen + oldlen2
            turnon = 1
        Else
            oldlen = 0
            rtb.SelectionLength = 1
            sen = Len(rtb.Text)
            turnon = 0
        End If
        ssize = Val(cbosize.Text)
        For nlen = oldlen To sen - 1
            If errm <> "" Then Exit For
            rtb.SelectionStart = nlen
            statsize = rtb.SelectionFont.Size
            If statsize <> ssize Or m <> 0 Then
                If m = 0 Then
                    changefont(2, 0)
                Else
                    changefont(4, m)
                End If
            End If
        Next
        If turnon = 1 Then
            rtb.SelectionStart = xpoint0
            rtb.SelectionLength = oldlen2
        Else
            rtb.SelectionStart = 0
            rtb.SelectionLength = 0
        End If
        txtprogress.Visible = False
        If errm <> "" Then
            MsgBox(errm, MsgBoxStyle.Critical, "Error Found in Process")
            errm = ""
        End If
        Exit Sub
    End Sub

    Private Sub cbosize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbosize.SelectedIndexChanged
        If startme = 1 Then sizeselection()
    End Sub
    ''' <summary>
    ''' Defers the per-character size pass to Timer3, as fontonly does for fonts.
    ''' </summary>
    Sub sizeme()
        progresstxton()
        startupname = "fsize"
        Timer3.Enabled = True
        Exit Sub
    End Sub
    ''' <summary>
    ''' With nothing selected, Yes rewrites every size in the RTF through sizeonly2, No sets the
    ''' size at the caret only, and Cancel does nothing; a selection goes to the deferred
    ''' per-character pass.
    ''' </summary>
    Sub sizeselection()
        Dim m As Integer
        If rtb.SelectionLength = 0 Then
            m = MsgBox("FONT SIZE" & vbLf & vbLf & "YES: Change Whole Document Font Size?" & vbLf & _
                       "NO: Just Set the New Font Size at this Point" & vbLf & _
                       "CANCEL:  Do Nothing, but Leave This Routine", MsgBoxStyle.YesNoCancel, "Font Size Area to Change")
            If m = vbYes Then
                If startme = 1 Then sizeonly2(cbosize.Text)
            ElseIf m = vbNo Then
                getformat()
                ' Int drops any fraction, so 12.5 becomes 12 at the caret.
                statsize = Int(Val(cbosize.Text))
                giveformat()
            End If
        Else
            If startme = 1 Then sizeme()
        End If
        rtb.Focus()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Applies the style shown by the four style buttons: over a selection through the deferred
    ''' boldstylecode, otherwise at the caret, using the font name and size of the character there.
    ''' </summary>
    Sub dostyle()
        If rtb.SelectionLength > 0 Then
            progresstxton()
            startupname = "fstyle"
            Timer3.Enabled = True
            Exit Sub
        End If
        ' At the end of the text no character follows, so the font is read from the empty
        ' selection.
        If rtb.SelectionStart < rtb.TextLength Then rtb.SelectionLength = 1
        nstyle = findstyle()
        statfont = rtb.SelectionFont.Name
        statsize = rtb.SelectionFont.Size
        ' The character read above is let go before the style is given, so the style is set at
        ' the caret; setting the selection again afterwards would drop it.
        rtb.SelectionLength = 0
        giveformat()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Adds the FontStyle flag of each button colored light blue, so bold and underline give 1 + 4
    ''' = 5. The local nstyle hides the form's field, which this function leaves unchanged.
    ''' </summary>
    Function findstyle()
        Dim nstyle As Integer
        nstyle = 0
        If (Bold.BackColor = Color.LightBlue) Then nstyle = nstyle + FontStyle.Bold
        If (Italics.BackColor = Color.LightBlue) Then nstyle = nstyle + FontStyle.Italic
        If (Underline.BackColor = Color.LightBlue) Then nstyle = nstyle + FontStyle.Underline
        If (Strikeout.BackColor = Color.LightBlue) Then nstyle = nstyle + FontStyle.Strikeout
        Return nstyle
    End Function
    ''' <summary>
    ''' Sets the form's nstyle from the selection's font; adding works like Or because each flag is
    ''' added at most once.
    ''' </summary>
    Sub getstyle()
        nstyle = 0
        If rtb.SelectionFont.Bold = True Then nstyle = FontStyle.Bold
        If rtb.SelectionFont.Italic = True Then nstyle = nstyle + FontStyle.Italic
        If rtb.SelectionFont.Underline = True Then nstyle = nstyle + FontStyle.Underline
        If rtb.SelectionFont.Strikeout = True Then nstyle = nstyle + FontStyle.Strikeout
        Exit Sub
    End Sub
    ''' <summary>
    ''' Gives the style from the buttons to each character of the selection whose style differs;
    ''' with nothing selected it covers the character at the caret and the one after. It then colors
    ''' each button from that style, testing the flags from the largest down.
    ''' </summary>
    Sub boldstylecode()
        Dim afont As Integer
        Dim k, oldlen, oldlen2 As Long
        Dim slen As String
        Dim turnon As Byte 'if = 1 then turn on otherwise ignore
        errm = ""
        progresstxton()
        If rtb.SelectionLength > 0 Then
            oldlen = rtb.SelectionStart
            oldlen2 = Len(rtb.SelectedText)
            rtb.SelectionLength = 1
            xpoint0 = oldlen
            slen = oldlen + oldlen2
            turnon = 1
        Else
            rtb.SelectionLength = 1
            oldlen = rtb.SelectionStart
            slen = oldlen + 2
            turnon = 0
        End If
        afont = findstyle()
        For k = oldlen To slen - 1
            If errm <> "" Then Exit For
            rtb.SelectionStart = k
            getstyle()
            If nstyle <> afont Then
                changefont(3, afont)
            End If
        Next
        ' The flags are 8, 4, 2 and 1, so a sum above 7 must include strikeout; 5 leaves strikeout
        ' off, sets underline and leaves 1, so italic is off and bold is on.
        If afont > 7 Then
            Strikeout.BackColor = Color.LightBlue
            afont = afont - FontStyle.Strikeout
        Else
            Strikeout.BackColor = brushlight.BackColor
        End If
        If afont > 3 Then
            Underline.BackColor = Color.LightBlue
            afont = afont - FontStyle.Underline
        Else
            Underline.BackColor = brushlight.BackColor
        End If
        If afont > 1 Then
            Italics.BackColor = Color.LightBlue
            afont = afont - FontStyle.Italic
        Else
            Italics.BackColor = brushlight.BackColor
        End If
        If afont > 0 Then
            Bold.BackColor = Color.LightBlue
        Else
            Bold.BackColor = brushlight.BackColor
        End If
        If turnon = 1 Then
            rtb.SelectionStart = xpoint0
            rtb.SelectionLength = oldlen2
        End If
        txtprogress.Visible = False
        If errm <> "" Then
            MsgBox(errm, MsgBoxStyle.Critical, "Error Found in Process")
            errm = ""
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Drops one leading space, the sign space that Str puts before a positive number: Str(26)
    ''' gives " 26" and this returns "26". A single space or a one-character string comes back
    ''' unchanged.
    ''' </summary>
    Function leadblanks(ByVal s1)
        Dim clen As Integer
        clen = Len(s1)
        If clen < 2 Or s1 = " " Then GoTo ayelb
        If Mid(s1, 1, 1) = " " Then
            s1 = Mid(s1, 2, clen - 1)
        End If
ayelb:
        Return s1
    End Function

    ''' <summary>
    ''' Adds m to every \fs number in the RTF text, so m counts half-points: +2 turns \fs24 (12
    ''' points) into \fs26 (13 points). The scan and its limits match sizeonly2, and the value
    ''' computed from cbosize at the start is replaced by each match's own new value.
    ''' </summary>
    Sub sizeadd(ByVal m)
        Dim la, s10, length As Long
        Dim cx As Integer
        Dim s1, s2 As String
        s1 = cbosize.Text
        xpoint = 1
        xpoint0 = 1
        smain = rtb.Rtf
        length = Len(smain)
        s10 = Val(s1)
        s10 = s10 * 2
        s1 = Str(s10)
        cx = Len(s1)
        If Mid(s1, 1, 1) = " " And cx > 1 Then s1 = Mid(s1, 2, cx - 1) 'get rid of leading space
        s10 = xpoint
getagain:
        If s10 >= length Then GoTo dbyenow
        s10 = InStr(s10, smain, "\fs", CompareMethod.Text)
        If s10 = 0 Then GoTo dbyenow
        la = s10 + 3
        s2 = ""
bagit:
        Dim s3 As String = Mid(smain, la, 1)
        cx = Asc(s3)
        If cx > 47 And cx < 58 Then
            la = la + 1
            If la > s10 + 8 Then GoTo dbyenow
            s2 = s2 & s3
            GoTo bagit
        End If
        ' An "\fs" with no digits gives 0 here, but it is left unchanged below.
        cx = Val(s2)  'convert to number
        cx = cx + m 'add m to the font size
        s1 = leadblanks(Str(cx))
        If la > 0 And (la - s10) < 8 Then
            ' As in sizeonly2, a word with no digits after "\fs", such as "\fswiss", stays.
            If la > s10 + 3 Then smain = Mid(smain, 1, s10 + 2) & s1 & Mid(smain, la, length - la + 1)
            ' The new value can be longer than the old one, and smain with it.
            length = Len(smain)
            s10 = la
            GoTo getagain
        End If
dbyenow:
        rtb.Rtf = smain
        Exit Sub
    End Sub
    ''' <summary>
    ''' Saves the window bounds in sctop, scleft, scwide and schigh and shrinks the window to 200 by
    ''' 200 at the screen corner; showme puts the saved bounds back.
    ''' </summary>
    Sub hideme()
        sctop = Me.Top
        scleft = Me.Left
        scwide = Me.Width
        schigh = Me.Height
        Me.Top = 0
        Me.Left = 0
        Me.Width = 200
        Me.Height = 200
    End Sub
    Sub showme()
        Me.Top = sctop
        Me.Left = scleft
        Me.Width = scwide
        Me.Height = schigh
    End Sub

    Private Sub mnuspell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuspell.Click
        spellcheck()
    End Sub
    ''' <summary>
    ''' Remembers the selection, asks which spell routine to run and restores the selection
    ''' afterwards. Yes saves the window bounds before spellall and restores them with showme; No
    ''' hides the form during spellall2. Any exception is swallowed.
    ''' </summary>
    Sub spellcheck()
        Dim m As Byte
        Dim textlen As Long
        Try
            If rtb.SelectionLength > 0 Then
                textlen = rtb.SelectionLength
                xpoint0 = rtb.SelectionStart
            Else
                textlen = 0
                xpoint0 = 0
            End If
            m = MsgBox("SPELLING CHECK - Go slow and try to save font change formatting?" & vbLf & vbLf & _
                       "YES - Go Slow, I have variable formatting" & vbLf & _
                       "NO- Just do all, my font type, size and bold etc are the same" & vbLf & _
                     "CANCEL - Do Nothing.  Abort this Routine.", MsgBoxStyle.YesNoCancel, "Spell Check f7")
            ' Cancel skips straight to the closing message, which is still shown.
            If m = vbCancel Then
                GoTo spelldone
            ElseIf m = vbYes Then
                sctop = Me.Top
                scleft = Me.Left
                scwide = Me.Width
                schigh = Me.Height
                spellall()
                showme()
            Else
                Me.Visible = False 'hide it so can get to toolbar
                spellall2()
            End If
            rtb.SelectionStart = xpoint0
            rtb.SelectionLength = textlen
        Catch ex As Exception

        End Try
        ' Also reached after an exception, so a form hidden by the No path is shown again.
        Me.Visible = True
spelldone:
        MsgBox("Spell Check Done!", vbInformation, "Spell Check Status")
    End Sub

End Class
