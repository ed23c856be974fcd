' Adds text tools to the form's RichTextBox rtb: a spacing pass that walks the text one character
' at a time and adjusts the spaces after sentence marks, a character and word count, and find,
' find-next, replace and replace-all with an optional case-matching mode. It also adds RTF cut and
' copy through rtfclip, and a word-wrap pass that turns single line feeds into spaces. The
' routines share form-level fields: smain holds a snapshot of the text being scanned, xpoint a
' position that advances from hit to hit, xpoint0 a start position, xpoint2 a position set just
' before helper calls, and findcase the case mode. Find needs its calls in order: cmdfind_Click
' records the first hit in xpoint and turns its button to NEXT, and then findnext and
' cmdreplace_Click keep advancing from xpoint. findreplace scans smain while it edits rtb, so each
' caller loads smain from rtb.Text first.
Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans smain, which is the selection or else the whole text, with a state machine. State 0 is
    ''' plain text, 1 follows one of . ! ? :, 2 and 3 count the spaces after that mark, 5 follows a
    ''' second mark with no space between, and 6 follows a title abbreviation. Spaces are added or
    ''' removed through spaceadd when the next space or text character arrives.
    ''' </summary>
    Sub spaces(ByVal m)
        ' only detects single spaces separated by single words within sentences
        ' for multiword clauses separated by commas not detect
        ' asume already in lower case
        Dim y, state, capper As Integer
        Dim x, len1, len2 As Long
        Dim y0, y1, y2, y3 As String
        Dim highlighted As Byte
        ' if highlighting only do that bit, else do all
        If rtb.SelectionLength > 0 Then
            xpoint0 = rtb.SelectionStart
            xpoint = xpoint0 + 1
            xpoint2 = 1
            smain = rtb.SelectedText
            len1 = Len(smain)
            highlighted = 1
        Else
            xpoint = 1
            xpoint2 = 1
            xpoint0 = 1
            smain = rtb.Text
            len1 = Len(smain)
            highlighted = 0
        End If
        ' len2 fixes the loop bound at the original length, while len1 follows each space added or
        ' removed and becomes the new selection length at the end.
        len2 = Len(smain)
        y0 = ""
        If len2 <> 0 Then '
            state = 0
            capper = 0
            ' xpoint steps back once here and forward once per character, so inside the loop it
            ' equals xpoint0 + x for a selection and plain x for the whole text; a selection
            ' starting at 10 gives xpoint 13 at its third character.
            xpoint = xpoint - 1
            If xpoint < 0 Then xpoint = 0
            y2 = ""
            y3 = ""
            For x = 1 To len2
                xpoint = xpoint + 1
                If x > len2 Then Exit For
                y1 = Mid(smain, x, 1)
                ' A null character ends the scan early and leaves the rest of the text as it was.
                If y1 = vbNullChar Then Exit For
                '4.	Kill spaces after "!", "?", "."...
                'if letter, number or simple punctuation...
                If y1 = "." Or y1 = "!" Or y1 = "?" Or y1 = ":" Then
                    'if "." treat in special fashion, code it
                    If y1 = "." Then
                        ' xpoint2 holds the period's position before killgotone runs; a result of
                        ' 1 resets state to 0 and skips every rule below, so that period never
                        ' counts as a sentence end.
                        xpoint2 = x
                        If (killgotone() = 1) Then
                            state = 0
                            GoTo skiphere
                        End If
                    End If
                    ' A colon gets the same handling through killsemigotone.
                    If y1 = ":" Then
                        xpoint2 = x
                        If (killsemigotone() = 1) Then
                            state = 0
                            GoTo skiphere
                        End If
                    End If
                    ' y0 keeps the latest mark that was not skipped, which later spares a
                    ' lower-case letter after a colon. A mark arriving while state is already
                    ' above 0, as in "?!" or "...", gives state 5, and a space in state 5 drops
                    ' back to 0, so no spaces are changed there.
                    y0 = y1
                    If state = 0 Then
                        state = 1
                    Else
                        state = 5
                    End If
                    ' y3 is the word being built and y2 the word before it; moving y3 into y2 lets
                    ' the title test below see the word that just ended, such as "mr" in "Mr.".
                    If y3 <> "" Then
                        y2 = y3
                        y3 = ""
                    End If
                    If y1 = "." Then
                        y2 = smallletters(y2)
                        ' Titles end in state 6, which no space rule or add rule acts on, so in
                        ' "Mr. Smith" the capital S only resets state to 0.
                        If y2 = "mr" Or y2 = "ms" Or y2 = "mrs" Or y2 = "dr" Then
                            state = 6
                        End If
                    End If
                    If y1 = "?" Or y1 = "!" Then
                        ' For ? and !, xpoint2 points two characters ahead before nextword runs. A
                        ' positive result sets y2 to "***", which makes the m = 2 add rule use one
                        ' space instead of two and skip the extra space in state 2.
                        xpoint2 = x + 2
                        y = nextword()
                        If y > 0 Then y2 = "***"
                    End If
                ElseIf y1 = """" Or y1 = Chr(148) Or y1 = "'" Then
                    'allows two or more spaces if near quotes
                    If m = 2 Then
                        If (state = 1) Then
                            state = 1
                            GoTo maffect
                        ElseIf (state = 2 And (capper = 1) And y1 = """") Then
                            state = 1
                            GoTo maffect
                        ElseIf (state <= 1) Then
                            GoTo maffect
                        End If
                        GoTo maffect1
                    ElseIf m = 1 Then
                        If state = 1 Then
                            state = 1
                        ElseIf (state = 2 And (capper = 1) And y1 = """") Then
                            state = 1
                        ElseIf state > 1 Then
                            GoTo maffect1
                        End If
                    End If
maffect:
                    ' An apostrophe sets capper, and a double quote or Chr(148) clears it here, as
                    ' does any character that reaches the final branch.
                    If y1 = "'" Then
                        capper = 1
                    Else
                        capper = 0
                    End If
                    If y3 = "" Then
                        GoTo skiphere
                    Else
                        y2 = y3
                        y3 = ""
                        GoTo skiphere
                    End If
                ElseIf y1 = vbCr Or y1 = vbLf Or y1 = vbTab Then
                    state = 0  'no spaces after line return
                    If y3 = "" Then
                        GoTo skiphere
                    Else
                        y2 = y3
                        y3 = ""
                    End If
                ElseIf y1 = " " Then
                    ' With m = 2 the first two spaces after a mark are counted (state 1 to 3), and
                    ' each further space calls spaceadd(3) with len1 lowered by one. With m = 1
                    ' this starts at the second space: in "end.  Next" the period gives state 1,
                    ' the first space state 2, and the second space calls spaceadd(3). The len2 >
                    ' x + 1 test skips a space that is among the last two characters.
                    If (m = 2) Then
                        If state = 1 Or state = 2 Then
                            state = state + 1
                        ElseIf state = 5 Then 'only one character following "." so no double space
                            state = 0
                        ElseIf state = 3 And (len2 > x + 1) Then 'not last space so can put in double space if comma before
                            spaceadd(3)
                            If (len1 > 1) Then len1 = len1 - 1
                        End If
                    ElseIf (m = 1) Then
                        If state = 1 Then
                            state = 2
                        ElseIf state = 5 Then 'only one character following "." so no double space
                            state = 0
                        ElseIf state = 2 And (len2 > x + 1) Then 'not last space so can put in double space if comma before
                            spaceadd(3)
                            If len1 > 0 Then len1 = len1 - 1
                        End If
                    End If
                    If y3 = "" Then
                        GoTo skiphere
                    Else
                        y2 = y3
                        y3 = ""
                    End If
                Else
                    capper = 0
                    y = Asc(y1)
                    ' This runs after a mark or at the first character, but only codes above 47
                    ' reach the add rules; lower codes such as ",", "-" or "(" just reset state to
                    ' 0.
                    If (state > 0 Or x = 1) Then
                        If (y > 47) Then
                            'need to add another space
maffect1:
                            ' With m = 2, text right after a mark (state 1) gains two spaces, or
                            ' one after "***", and text after a single space (state 2) gains one,
                            ' so "end.Next" and "end. Next" both end with two spaces. With m = 1
                            ' only state 1 gains a single space.
                            If m = 2 Then
                                If state = 1 Then
                                    If y2 = "***" Then
                                        spaceadd(1)
                                        len1 = len1 + 1
                                    Else
                                        spaceadd(2)
                                        len1 = len1 + 2
                                    End If
                                ElseIf state = 2 And y2 <> "***" Then
                                    spaceadd(1)
                                    len1 = len1 + 1
                                End If
                            ElseIf m = 1 Then
                                If state > 0 Or x = 1 Then
                                    If state = 1 And y > 47 Then
                                        spaceadd(1)
                                        len1 = len1 + 1
                                    End If
                                End If
                            End If
                            ' An askchange value of 2 ends the whole scan here.
                            If askchange = 2 Then Exit For
                            y2 = ""
                        End If
                        state = 0
                        ' A lower-case a to z reached here after a mark other than a colon has its
                        ' position put in xpoint2 before spaceadd(4) is called.
                        If y > 96 And y < 123 Then
                            'do if lower to upper or just after space or punctuation - begin command
                            If y0 <> ":" Then
                                xpoint2 = x
                                spaceadd(4)
                            End If
                        End If
                    End If
                    ' The second character is also checked when no word has started yet, as when
                    ' the text opens with a quote, so a lower-case letter there goes to
                    ' spaceadd(4) as well.
                    If x = 2 And y3 = "" Then
                        If y > 96 And y < 123 Then
                            'do if lower to upper or just after space or punctuation - begin command
                            xpoint2 = x
                            spaceadd(4)
                        End If
                    End If
                    ' Characters above code 47 in state 0 build y3, the current word that the
                    ' title test reads.
                    If (state = 0 And y > 47) Then
                        y3 = y3 + y1
                    End If
                End If
skiphere:
            Next
        End If
        ' The highlight is rebuilt from xpoint0 with len1, which has followed every add and
        ' removal; with no selection the caret goes to the start.
        If (highlighted = 1) Then
            rtb.SelectionStart = xpoint0
            rtb.SelectionLength = len1
        Else
            rtb.SelectionStart = 0
            rtb.SelectionLength = 0
        End If

    End Sub
    ''' <summary>
    ''' Str puts a space before a non-negative number, so that space is dropped first. Commas then
    ''' go in at 3, 7 and 11 characters from the right, the later counts taking in the commas
    ''' already placed: "1234567" becomes "1234,567" (8 long) and then "1,234,567". At most three
    ''' commas go in, so any digits past twelve stay in the leading group.
    ''' </summary>
    Sub numbercommas(ByRef s)
        Dim lens As Long
        lens = Len(s)
        If lens = 0 Then Exit Sub
        If Mid(s, 1, 1) = " " Then
            s = Mid(s, 2, lens - 1)
            lens = Len(s)
        End If
        If lens >= 4 Then
            lens = Len(s)
            If lens > 3 Then
                s = Mid(s, 1, lens - 3) + "," + Mid(s, lens - 2, 3)
                lens = Len(s)
            End If
            If lens > 7 Then
                s = Mid(s, 1, lens - 7) + "," + Mid(s, lens - 6, 7)
                lens = Len(s)
            End If
            If lens > 11 Then
                s = Mid(s, 1, lens - 11) + "," + Mid(s, lens - 10, 11)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts over the selection, or over the whole text when nothing is selected. A word is a run
    ''' of A to Z, a to z and 0 to 9. An apostrophe neither ends nor starts a run, so "don't" counts
    ''' once, and any other character ends it. Spaces and line feeds are also counted for the
    ''' character totals.
    ''' </summary>
    Private Sub numberofcharacters_Click(sender As Object, e As EventArgs) Handles numberofcharacters.Click
        Dim s As String
        Dim lens, i, nwords, ncarriers, ln As Long
        Dim s1 As String
        Dim as1 As Integer
        Dim capper As Byte
        Dim ssingle, swords, scw, sn As String
        If (rtb.SelectionLength > 0) Then
            xpoint0 = rtb.SelectionStart
            lens = Len(rtb.SelectedText)
            smain = rtb.SelectedText
        Else
            xpoint0 = 1
            lens = Len(rtb.Text)
            smain = rtb.Text
        End If
        For i = 1 To lens
            s1 = Mid(smain, i, 1)
            as1 = Asc(s1)
            If as1 > 64 And as1 < 91 Then
                capper = 1
            ElseIf as1 > 96 And as1 < 123 Then
                capper = 1
            ElseIf as1 > 47 And as1 < 58 Then
                capper = 1
            ElseIf s1 <> "'" Then
                If capper = 1 Then
                    capper = 0
                    nwords = nwords + 1
                End If
                If s1 = " " Then
                    ncarriers = ncarriers + 1
                ElseIf s1 = vbLf Then
                    ln = ln + 1
                End If
            End If
        Next
        ' A word that runs to the last character has no separator after it, so it is counted here.
        If capper = 1 Then nwords = nwords + 1
        scw = Str(lens)
        numbercommas(scw)
        ' Line feeds are taken off the second total, and spaces as well from the third; tabs still
        ' count. With empty text every total is 0 and the line count reads 1.
        ssingle = Str(lens - ln)
        numbercommas(ssingle)
        swords = Str(lens - ncarriers - ln)
        numbercommas(swords)
        sn = Str(nwords)
        numbercommas(sn)
        s = "Number of Lines, (carriage returns + 1) = " + Str(ln + 1) + vbLf + "Number of Characters including spaces + carriage returns = " + scw + vbLf + "Number of Characters including spaces, no carriage returns = " + ssingle + vbLf + "Number of Characters not including spaces or carriage returns = " + swords + vbLf + vbLf + "Number of words = " + sn
        If (rtb.SelectionLength = 0) Then
            s = s + vbLf + vbLf + "Note that you can only do highlighted text if you wish for this"
        End If
        MsgBox(s, MsgBoxStyle.Information, "Number of Characters, Number of Words")
    End Sub
    Private Sub rtb_TextChanged(sender As Object, e As EventArgs) Handles rtb.TextChanged
        ' Every edit to rtb, including those made by the spacing, replace and wrap routines, turns
        ' Save back on.
        SaveToolStripMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Swaps the find and replace controls for the color label and box, and moves those two to
    ''' fixed tops.
    ''' </summary>
    Sub findhide()
        cmdfind.Visible = False
        cmdOptions.Visible = False
        cmdreplace.Visible = False
        cmdreplaceall.Visible = False
        txtfind.Visible = False
        txtreplace.Visible = False
        lblcolor.Top = 60
        txtcolor.Top = 56
        lblcolor.Visible = True
        txtcolor.Visible = True
    End Sub
    Sub findshow()
        cmdfind.Visible = True
        cmdOptions.Visible = True
        cmdreplace.Visible = True
        cmdreplaceall.Visible = True
        txtfind.Visible = True
        txtreplace.Visible = True
        lblcolor.Visible = False
        txtcolor.Visible = False
    End Sub

    Private Sub FindshowhidToggleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindshowhidToggleToolStripMenuItem.Click
        startfindreplace()
    End Sub

    Private Sub ReplaceshoawhidToggleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReplaceshoawhidToggleToolStripMenuItem.Click
        startfindreplace()

    End Sub

    Private Sub ShowColorInsteadToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ShowColorInsteadToolStripMenuItem1.Click
        ' Hiding txtcolor first makes startfindreplace always take its findhide path, so the color
        ' box comes back.
        txtcolor.Visible = False
        startfindreplace()
    End Sub
    ''' <summary>
    ''' Toggles the panel according to the color box's visibility and resets case matching to normal
    ''' each time.
    ''' </summary>
    Sub startfindreplace()
        findcase = 0
        cmdfind.Text = "FIND"
        cmdOptions.Text = "NORMAL"
        If txtcolor.Visible = True Then
            findshow()
            cmdOptions.BackColor = Color.GreenYellow
            txtfind.Focus()
        Else
            findhide()
            cmdOptions.BackColor = Color.GreenYellow
            rtb.Focus()
        End If
    End Sub
    Private Sub cmdfind_Click(sender As Object, e As EventArgs) Handles cmdfind.Click
        ' After a first hit the button reads NEXT, and a further click carries on from xpoint
        ' through findnext.
        If cmdfind.Text = "NEXT" Then
            findnext()
            GoTo endfind
        End If
        Dim wfound, length As Long
        wfind = txtfind.Text
        wfind = findcontrolchar(wfind)
        length = Len(wfind)
        If length = 0 Then
            MsgBox("Sorry, we did not see a 'find' item entered.  We will abort", MsgBoxStyle.Critical, "Find Routine Problem")
            Exit Sub
        End If
        Dim lentext As Long
        lentext = Len(rtb.Text)
        ' SelectionStart is zero-based but is used as InStr's one-based start, so the search
        ' begins at the character just before the caret; a caret at 5 starts at the fifth
        ' character. At or past the end, or below 1, the search starts from 1.
        wfound = rtb.SelectionStart
        If wfound >= lentext Then wfound = 1
        If (wfound < 1) Then wfound = 1
        xpoint = wfound
        ' CompareMethod.Text makes the match ignore case. The one-based hit becomes a zero-based
        ' selection, and xpoint keeps the one-based position for findnext.
        wfound = InStr(wfound, rtb.Text, wfind, CompareMethod.Text)
        If (wfound > 0) Then
            rtb.SelectionStart = wfound - 1
            rtb.SelectionLength = length
            findformat(rtb.SelectedText)
            cmdfind.Text = "NEXT"
        Else
            rtb.SelectionLength = 0
            MsgBox("Sorry, could not find the item you were fooling for.  We will abort.", MsgBoxStyle.Critical, "Cannot FIND the item")
            GoTo endfind
        End If
        rtb.SelectionLength = length
        xpoint = wfound
endfind:
        rtb.Focus()
    End Sub
    Sub findnext()
        Dim i As Byte
        Dim length, wfound, lentext As Long
        wfind = txtfind.Text
        wfind = findcontrolchar(wfind)
        wreplace = txtreplace.Text
        length = Len(wfind)
        lentext = rtb.Text.Length
        ' The search resumes one past the start of the last hit, so overlapping hits are found:
        ' after "aa" is found at 1 in "aaa", the next search starts at 2 and finds it there.
        wfound = xpoint + 1
searchagain:
        ' A start past the end offers to wrap; Yes restarts at 1, and No clears the selection and
        ' stops.
        Do While wfound > lentext Or wfound = 0
            i = MsgBox("We are at the endof the text to search.  Want to start again at the beginning?", MsgBoxStyle.YesNo, "Find Routine at End")
            If i = vbNo Then
                rtb.SelectionLength = 0
                GoTo endfindnext
            End If
            wfound = 1
            xpoint = 1
        Loop
        wfound = InStr(wfound, rtb.Text, wfind, CompareMethod.Text)
        ' A miss also offers to wrap and turns the button back to FIND; Yes searches again from 1.
        If ((xpoint > wfound) Or (wfound = 0)) Then
            i = MsgBox("We are at the endof the text to search.  Want to start again at the beginning?", MsgBoxStyle.YesNo, "Find Routine at End")
            cmdfind.Text = "FIND"
            If i = vbNo Then
                rtb.SelectionLength = 0
                GoTo endfindnext
            End If
            wfound = 1
            xpoint = 1
            GoTo searchagain
        End If
        If wfound > 0 Then
            rtb.SelectionStart = wfound - 1
        Else
            rtb.SelectionStart = wfound
        End If
        rtb.SelectionLength = length
        ' As FIND does, the case of the hit is read for the REPLACE that follows.
        findformat(rtb.SelectedText)
        xpoint = wfound
endfindnext:
        rtb.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the current selection, which is the hit left selected by FIND or NEXT, and then
    ''' moves on to the next hit.
    ''' </summary>
    Private Sub cmdreplace_Click(sender As Object, e As EventArgs) Handles cmdreplace.Click
        Dim length1 As Long
        wfind = txtfind.Text
        wfind = findcontrolchar(wfind)
        wreplace = txtreplace.Text
        wreplace = findcontrolchar(wreplace)
        length1 = Len(wreplace)
        ' findcase 1, 2 and 3 pass the text through smallletters, capletters and titleletters,
        ' following the pattern findformat read from the hit.
        If findcase > 0 Then
            If findcase = 1 Then
                wreplace = smallletters(wreplace)
            ElseIf findcase = 2 Then
                wreplace = capletters(wreplace)
            ElseIf findcase = 3 Then
                wreplace = titleletters(wreplace)
            End If
        End If
        rtb.SelectedText = wreplace
        ' xpoint moves to the last inserted character, so findnext's +1 starts right after it: a
        ' hit at 10 replaced by "abc" sets xpoint to 12, and the next search starts at 13.
        xpoint = xpoint + length1 - 1
        findnext()
    End Sub

    ''' <summary>
    ''' Replaces every hit of s1 with s2. InStr positions come from the smain snapshot, which is
    ''' never changed, while xpoint tracks the matching zero-based spot in the edited rtb.
    ''' </summary>
    Sub findreplace(ByVal s1, ByVal s2)
        Dim lenrtext, wfound, i As Long
        Dim lens1, lens2 As Long

        lenrtext = Len(smain)
        lens1 = Len(s1)
        lens2 = Len(s2)
        wfound = 1
        i = wfound
        xpoint = wfound - 1
        Do
            wfound = InStr(i, smain, s1, CompareMethod.Text)
            If wfound = 0 Or wfound > lenrtext Or wfound = 0 Then Exit Do
            ' xpoint moves by the gap between hits in smain. Finding "x" and replacing with "yy"
            ' in "axbxc", the hit at 2 sets xpoint to 1 and rtb becomes "ayybxc"; xpoint then
            ' becomes 3 and i becomes 3, and the next hit at 4 gives 3 + 4 - 3 = 4, the second x
            ' in rtb.
            xpoint = xpoint + wfound - i
            rtb.SelectionStart = xpoint
            rtb.SelectionLength = lens1
            ' With case matching on, each hit's case is read and s2 is recased before it goes in;
            ' s2 keeps that case into the next hit.
            findformat(rtb.SelectedText)
            If findcase > 0 Then
                If findcase = 1 Then
                    s2 = smallletters(s2)
                ElseIf findcase = 2 Then
                    s2 = capletters(s2)
                ElseIf findcase = 3 Then
                    s2 = titleletters(s2)
                End If
            End If
            rtb.SelectedText = s2
            xpoint = xpoint - lens1 + lens2
            ' A hit at or past the last character of smain ends the loop.
            If (wfound >= lenrtext) Then Exit Do
            ' The search resumes after the end of the last hit in smain, and xpoint gets the same
            ' advance so both stay in step.
            i = wfound + lens1
            xpoint = xpoint + lens1
        Loop
        rtb.SelectionStart = 0
        rtb.SelectionLength = 0
    End Sub

    Private Sub cmdreplaceall_Click(sender As Object, e As EventArgs) Handles cmdreplaceall.Click
        ' smain is loaded here because findreplace scans it, and an empty search string is refused
        ' before any edit is made.
        smain = rtb.Text
        Dim s1, s2 As String
        s1 = txtfind.Text
        s1 = findcontrolchar(s1)
        s2 = txtreplace.Text
        s2 = findcontrolchar(s2)
        If s1 = "" Then
            MsgBox("Sorry, we did not see a 'find' item entered.  We will abort", MsgBoxStyle.Critical, "Find Routine Problem")
            Exit Sub
        End If
        findreplace(s1, s2)
        cmdfind.Text = "FIND"
    End Sub

    ''' <summary>
    ''' Does nothing unless case matching is on. Otherwise it sets findcase from the first two
    ''' characters of the hit: "hello" gives 1, "HELLO" gives 2 and "Hello" gives 3. A hit that
    ''' starts with any other character keeps the earlier value.
    ''' </summary>
    Sub findformat(ByVal s1)
        If (findcase <= 0) Then GoTo byefor
        Dim lens1 As Long
        Dim as1 As Integer
        lens1 = Len(s1)
        If Not (s1 = "") Then
            If Not lens1 = 0 Then
                as1 = Asc(Mid(s1, 1, 1))
                If as1 > 96 And as1 < 123 Then
                    findcase = 1
                ElseIf as1 > 64 And as1 < 91 Then
                    findcase = 2
                    If lens1 > 1 Then
                        as1 = Asc(Mid(s1, 2, 1))
                        If as1 > 96 And as1 < 123 Then
                            findcase = 3
                        End If
                    End If
                End If
            End If
        End If
byefor:
    End Sub

    Private Sub cmdOptions_Click(sender As Object, e As EventArgs) Handles cmdOptions.Click
        'do you match case
        Dim x As Integer
        ' Every path starts from normal mode. Cancel also calls findhide, Yes turns matching on
        ' with findcase 1, which findformat may change to 2 or 3 for each hit, and No leaves
        ' matching off.
        findcase = 0
        cmdfind.Text = "FIND"
        cmdOptions.Text = "NORMAL"
        cmdOptions.BackColor = Color.GreenYellow
        x = MsgBox("Match Case?  Note:  'No' is normal" + vbLf + vbLf + "YES = Match Case of replace text to same case as search text found" + vbLf + "NO = (normal) find case does not matter, replace case is as entered" + vbLf + "CANCEL = Just leave this routine: 'Find and Replace' and Return" + vbLf + vbLf + "Special Character Usage:" + vbLf + "^p  for carriage returns" + vbLf + "^t   for tabs", MsgBoxStyle.YesNoCancel, "Find and Replace Options")
        If x = vbCancel Then
            cmdfind.Text = "FIND"
            cmdOptions.Text = "NORMAL"
            cmdOptions.BackColor = Color.GreenYellow
            findcase = 0
            findhide()
            Exit Sub
        ElseIf x = vbYes Then
            findcase = 1
            cmdOptions.Text = "Match Case"
            cmdOptions.BackColor = Color.LightYellow
            Exit Sub
        End If
        cmdfind.Text = "FIND"
        cmdOptions.Text = "NORMAL"
        cmdOptions.BackColor = Color.GreenYellow
        findcase = 0
    End Sub
    ''' <summary>
    ''' Turns "^p" into vbLf and "^t" into vbTab, two characters into one, so "a^pb" becomes
    ''' "a", a line feed and "b". Strings under two characters come back unchanged.
    ''' </summary>
    Function findcontrolchar(ByVal s)
        Dim len1, i As Long
        Dim s1, s7 As String
        s1 = s
        len1 = Len(s1)
        If len1 < 2 Then Return s1
        i = 0
        ' At each match the "^" is overwritten with the control character and the letter after it
        ' is spliced out, while len1 shrinks by one so the loop bound follows the shorter string.
        ' The next pair starts just after the new character, so "^p^p" becomes two line feeds.
        Do While (i < len1 - 1)
            i = i + 1
            s7 = Mid(s1, i, 2)
            If s7 = "^p" Then
                Mid(s1, i, 1) = vbLf
                If len1 > i + 1 Then
                    s1 = Mid(s1, 1, i) + Mid(s1, i + 2, (len1 - i + 1))
                Else
                    s1 = Mid(s1, 1, i)
                End If
                len1 = len1 - 1
            ElseIf s7 = "^t" Then
                Mid(s1, i, 1) = vbTab
                If len1 > i + 1 Then
                    s1 = Mid(s1, 1, i) + Mid(s1, i + 2, (len1 - i + 1))
                Else
                    s1 = Mid(s1, 1, i)
                End If
                len1 = len1 - 1
            End If
        Loop
        Return s1
    End Function

    Private Sub mnucutrtf_Click(sender As Object, e As EventArgs) Handles _
        mnucutrtf.Click
        cutrtfstyle()
    End Sub
    Sub cutrtfstyle()
        Dim sstart, slen As Long
        sstart = rtb.SelectionStart
        slen = Len(rtb.SelectedText)
        ' With nothing selected, nothing is copied or removed.
        If (slen = 0) Then Exit Sub
        rtfclip()
        ' The selection is set again before clearing, so the range that was selected when rtfclip
        ' ran is what gets removed; then the caret, so its format can be read.
        rtb.SelectionStart = sstart
        rtb.SelectionLength = slen
        rtb.SelectedText = ""
        rtb.SelectionLength = 0
    End Sub

    Private Sub mnucopyrtf_Click(sender As Object, e As EventArgs) Handles _
        mnucopyrtf.Click
        rtfclip()
    End Sub

    Private Sub mnuwordwrap_Click(sender As Object, e As EventArgs) Handles _
        mnuwordwrap.Click
        extwordwrap()
    End Sub
    ''' <summary>
    ''' With a selection only wordwrapextreme runs. Without one, three findreplace passes follow it:
    ''' double line feeds become the marker "$*$", single line feeds become spaces, and the marker
    ''' turns back into two line feeds. "a", LF, "b", LF, LF, "c" ends as "a b", two line feeds,
    ''' "c".
    ''' </summary>
    Sub extwordwrap()
        Dim stemp1 As String = "We suggest saving or at least storing before using. " + vbLf + vbLf + "This Routine Will do:" + vbLf + "* HIGHLIGHTED text only - if you highlight text before using." + vbLf + "* WHOLE DOCUMENT - if no text is highlighted." + vbLf + vbLf + "This routine:" + vbLf + "* HONORS DOUBLE carriage returns as for a paragraph." + vbLf + "* REPLACES SINGLE carriage returns with a blank space to force word wrap." + vbLf + vbLf + "Proceed?"
        Dim wfind, wreplace As String
        If (rtb.SelectionLength > 0) Then
            wordwrapextreme()
            Exit Sub
        End If
        wordwrapextreme()
        ' smain is reloaded before each pass because findreplace scans that snapshot and not rtb,
        ' so each pass has to see the text as the pass before it left it.
        smain = rtb.Text
        wfind = "^p^p"
        wreplace = "$*$" 'something different for replacements
        wfind = findcontrolchar(wfind)
        findreplace(wfind, wreplace)
        smain = rtb.Text
        wfind = "^p"
        wreplace = " "
        wfind = findcontrolchar(wfind)
        findreplace(wfind, wreplace)
        smain = rtb.Text
        wfind = "$*$"
        wreplace = "^p^p"
        wreplace = findcontrolchar(wreplace)
        findreplace(wfind, wreplace)
        rtb.SelectionStart = 0
        rtb.SelectionLength = 0
    End Sub
End Class
