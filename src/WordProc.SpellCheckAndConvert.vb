' Spell-checks the text in rtb through a hidden Word instance, rewrites runs of paragraph breaks
' in its RTF, and offers small tests and edits around a text pointer. In spellall, spellget finds
' the next line of the snapshot smain and selects it, Word checks it, and spellsave writes back
' only what changed. Two pointers move together: xpoint into the live box and xpoint2 into the
' unedited snapshot, and they drift apart as corrections change line lengths. These pointers and
' the strings smain, smain2 and smain3 are class fields shared by these methods. nextword
' overwrites smain3, spaceadd moves xpoint, and RTFconvertpar overwrites smain.
Imports Microsoft.Office.Interop

Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the selection, or the whole text when nothing is selected, in one pass through a
    ''' hidden Word document. selectiononly 1 records that only the selection is replaced.
    ''' </summary>
    Sub spellall2()
        Dim selectiononly As Integer = 0
        ' Each call starts its own Word instance, which the end of the method closes unsaved and
        ' quits.
        Dim newWordapp As New Word.Application
        newWordapp.Visible = False
        Dim objDocs As Word.Documents = newWordapp.Documents
        Dim objDoc As Word.Document = objDocs.Add()
        Dim wordRange As Word.Range
        wordRange = objDoc.Range
        If rtb.SelectionLength > 0 Then
            wordRange.Text = rtb.SelectedText
            selectiononly = 1
        Else
            wordRange.Text = rtb.Text
        End If
        objDoc.Activate()
        ' Word's spelling check runs on the hidden document, and the text is then read back from
        ' objDoc.Range, so any corrections accepted there return to the box.
        objDoc.CheckSpelling()
        ' Trimming CR and LF from both ends drops the paragraph mark that ends a Word document's
        ' text, along with any leading or trailing line breaks.
        Dim mychar() As Char = New Char() {ControlChars.Cr, ControlChars.Lf}
        If selectiononly = 1 Then
            ' Assigning SelectedText writes over exactly the original selection; the whole of
            ' rtb.Text is replaced only when nothing was selected.
            rtb.SelectedText = objDoc.Range.Text.Trim(mychar)
        Else
            rtb.Text = objDoc.Range.Text.Trim(mychar)
        End If
        objDoc.Close(False)
        newWordapp.Quit()
    End Sub

    ''' <summary>
    ''' Checks the text one line at a time in a single hidden Word document, reusing its range for
    ''' each line, so spellsave can write corrections back piece by piece instead of replacing the
    ''' whole box.
    ''' </summary>
    Sub spellall()
        Dim newWordapp As New Word.Application
        newWordapp.Visible = False
        Dim objDocs As Word.Documents = newWordapp.Documents
        Dim objDoc As Word.Document = objDocs.Add()
        Dim wordRange As Word.Range
        ' hideme and showme bracket the loop, and the one Word instance serves every line.
        hideme()
        ' Both pointers are 1-based. xpoint indexes the live box and xpoint2 the snapshot smain;
        ' they stay equal until a correction changes a line's length.
        xpoint = 1
        xpoint2 = 1
        wordRange = objDoc.Range
        If rtb.SelectionLength > 0 Then
            ' smain is copied once, so spellget searches unedited text while spellsave edits the
            ' box.
            smain = rtb.SelectedText
            ' The box pointer starts at the selection, the snapshot pointer at its copy.
            xpoint = rtb.SelectionStart + 1
        Else
            smain = rtb.Text
        End If
        lmain = Len(smain)
        Do
            newWordapp.Visible = False
            ' The loop ends when the snapshot pointer reaches the last character. spellget marks
            ' the end of text by pushing xpoint2 to lmain + 2, which the test after it catches.
            If xpoint2 >= lmain Then
                GoTo zzz
            End If
            spellget()
            If xpoint2 > lmain Then GoTo zzz
            ' Assigning Range.Text replaces the document's whole content, so each check sees only
            ' the current line.
            wordRange.Text = smain2
            objDoc.Activate()
            objDoc.CheckSpelling()
            Dim mychar() As Char = New Char() {ControlChars.Cr, ControlChars.Lf}
            ' smain3 holds Word's result with line ends trimmed, so spellsave can compare it
            ' character by character with smain2.
            smain3 = objDoc.Range.Text.Trim(mychar)
            spellsave()
        Loop
zzz:
        objDoc.Close(False)
        newWordapp.Quit()
        showme()
    End Sub
    ''' <summary>
    ''' Finds the next line of at least three characters in smain from xpoint2, stores it in smain2
    ''' with its length in lmain2, and selects the same stretch in the box. Example: smain "ab"
    ''' &amp; vbLf &amp; "hello", xpoint2 1. The line feed at 3 is too close from 1, 2 and 3, so
    ''' both pointers step to 4. No later line feed gives xtemp 9, and smain2 becomes "hello", 5
    ''' characters.
    ''' </summary>
    Sub spellget()
        Try
            Dim xtemp As Long
            Do
                ' xtemp is the 1-based position of the next line feed at or after xpoint2, or 0
                ' when there is none.
                xtemp = InStr(xpoint2, smain, vbLf, CompareMethod.Text)
                If xtemp = 0 Then
                    'EXTRA BUFFER FOR END IS 2 RATHER THAN 1
                    If (xpoint2 + 1) < lmain Then
                        ' One past the last character, as if a line feed followed it.
                        xtemp = lmain + 1
                    Else
                        ' Too little text remains, so xpoint2 is pushed past lmain, which makes
                        ' spellall stop.
                        xpoint2 = lmain + 2
                        Exit Sub
                    End If
                End If
                'ENSURE MINIMUM IS GOING UP
                If xtemp >= (xpoint2 + 3) Then
                    Exit Do
                End If
                ' Stepping both pointers by one skips short lines. It also skips the line feed on
                ' which spellsave leaves the pointers after an unchanged line.
                xpoint = xpoint + 1
                xpoint2 = xpoint2 + 1
            Loop
            ' The line runs from xpoint2 up to the line feed but not including it, so its length
            ' is xtemp - xpoint2.
            smain2 = Mid(smain, xpoint2, xtemp - xpoint2)
            ' Highlights the line in the box, starting at the box pointer xpoint.
            rtb.SelectionStart = xpoint - 1
            rtb.SelectionLength = xtemp - xpoint2
            lmain2 = Len(smain2)

        Catch ex As Exception
            ' Errors are shown in a message and not rethrown, so spellall carries on with whatever
            ' smain2 and lmain2 then hold.
            MsgBox("Exception Spellget: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes Word's result for the current line back into the box and moves both pointers past the
    ''' line. xpoint2 moves by the line's length in the snapshot, and xpoint by its corrected length
    ''' in the box.
    ''' </summary>
    Sub spellsave()
        Try
            'NO CHANGES AS GOOD IS SPELLING
            'IF SAME JUST UPDATE BLOCK POINTER AND MOVE
            If smain2 = smain3 Then
                ' Both pointers stop on the line's line feed, or one past the end, which spellget
                ' steps over on its next call.
                xpoint = xpoint + lmain2
                xpoint2 = xpoint2 + lmain2

            Else
                ' CHECK  BY COMPARE  LEFT AND RT SIDE
                Dim x1 As Long = lmain2
                ' x1 and x2 are the old and corrected lengths. Their minimum xmin1 bounds both
                ' scans, so Mid never reads before position 1.
                Dim x2 As Long = Len(smain3)
                Dim i As Long
                Dim xmin1 As Long = x1
                If xmin1 > x2 Then
                    xmin1 = x2
                End If
                Dim xsuffix As Long = 0
                Dim xprefix As Long = 0
                Dim loopflag As Byte = 0
                ' xsuffix counts characters matching from the right end and xprefix from the left,
                ' each bounded by the shorter string.
                For i = 0 To xmin1 - 1
                    If Mid(smain2, x1 - i, 1) = Mid(smain3, x2 - i, 1) Then
                        xsuffix = xsuffix + 1
                    Else
                        Exit For
                    End If
                Next
                For i = 1 To xmin1
                    If Mid(smain2, i, 1) = Mid(smain3, i, 1) Then
                        xprefix = xprefix + 1
                    Else
                        Exit For
                    End If
                Next
Again:
                ' After two back-offs the whole line is replaced. For "aaaaaaaa" to "aaaaaaa",
                ' both counts start at 7 and still overlap after backing off to 4. They back off
                ' again to 1, and loopflag then reaches 2, so replaceall runs even though 1 and 1
                ' would fit.
                If loopflag > 1 Then
                    GoTo replaceall
                End If
                ' The unchanged prefix and suffix can overlap when a repeated letter borders the
                ' edit, leaving no middle to replace. For example, "helo" to "hello" gives xprefix 3
                ' and xsuffix 2 against a length of 4. Both then back off by 3 (xprefix 0, xsuffix
                ' 0), so the whole line is replaced on the next pass. They back off too when they
                ' overlap in the corrected line, as "whattt" to "what" gives xprefix 4 and xsuffix 1.
                If (lmain2 - xprefix - xsuffix) < 1 Or (x2 - xprefix - xsuffix) < 0 Then
                    xprefix = xprefix - 3
                    xsuffix = xsuffix - 3
                    If xsuffix < 0 Then
                        xsuffix = 0
                    End If
                    If xprefix < xsuffix Then
                        xprefix = 0
                    End If
                    loopflag = loopflag + 1
                    GoTo Again
                End If
                ' Only the changed middle is replaced. For "teh cat" to "the cat", xsuffix is 4 ("
                ' cat") and xprefix is 1 ("t"), so 2 characters at box index xpoint - 1 + 1 give
                ' way to "he".
                rtb.SelectionStart = xpoint - 1 + xprefix
                rtb.SelectionLength = lmain2 - xprefix - xsuffix
                rtb.SelectedText = Mid(smain3, xprefix + 1, x2 - xprefix - xsuffix)
                ' Here the pointers go one further than in the unchanged case, past the line feed
                ' itself. xpoint moves by x2 because the box now holds the corrected line: "helo"
                ' to "hello" with both pointers at 5 moves xpoint2 to 10 and xpoint to 11.
                xpoint2 = xpoint2 + lmain2 + 1
                xpoint = xpoint + x2 + 1
                'KEEP ABREAST OF SPACE ETC CHANGE
                Exit Sub
replaceall:

                'CASE WHERE TOO SHORT ALL CHANGED ONLY
                rtb.SelectionStart = xpoint - 1
                rtb.SelectionLength = lmain2
                rtb.SelectedText = smain3
                ' The pointers step past the line as above.
                xpoint2 = xpoint2 + lmain2 + 1
                xpoint = xpoint + x2 + 1

            End If
        Catch ex As Exception
            MsgBox("Exception Spellsave: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mode 1 collapses each run of paragraph breaks in the RTF to a single break.
    ''' </summary>
    Private Sub ConvertWW1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConvertWW1.Click
        RTFconvertpar(1)
        MsgBox("WordWarp Single Line Done!", MsgBoxStyle.Information, "Word Wrap Routine")
    End Sub
    ''' <summary>
    ''' Mode 2 brings each run of paragraph breaks to exactly two: a single break gets a second one,
    ''' and longer runs are cut.
    ''' </summary>
    Private Sub ConvertWW2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConvertWW2.Click
        RTFconvertpar(2)
        MsgBox("WordWarp Two Line type Done!", MsgBoxStyle.Information, "Word Wrap Routine")
    End Sub
    ''' <summary>
    ''' Finds runs of "\par" separated only by spaces, line ends and other control words. It counts
    ''' them in iflag and cuts or adds breaks for mode n until text follows. Example, n 1: "abc\par"
    ''' CRLF "\par" CRLF "def" keeps the first "\par" (iflag 0 to 1, skip 6) and cuts the second
    ''' (iflag 1). The "d" that follows, with i at 1, then ends the run, leaving one break.
    ''' </summary>
    Sub RTFconvertpar(ByVal n)
        ' This local xpoint hides the class field of the same name, so the spell-check pointer is
        ' untouched; smain, however, is the shared field and is overwritten.
        Dim xpoint As Long
        Dim myp As String
        Dim xasc As Integer
        Dim mypar As String = "\par"
        Dim mypard As String = "\pard"
        Dim myparline As String = mypar + vbCrLf
        Dim i As Byte
        Dim ltemp As Long
        Dim iflag As Integer
        Dim st1 As String
        Dim st2 As String
        ' Line ends are brought to CR LF, which the 6-character cuts and skips below expect.
        smain = Replace(Replace(rtb.Rtf, vbCrLf, vbLf), vbLf, vbCrLf)
        xpoint = 1
        ltemp = Len(smain)
        ' Text shorter than 5 characters is assigned back with only its line ends changed.
        If ltemp >= 5 Then
            Do
                If (xpoint + 4) > ltemp Then
                    Exit Do
                End If
                iflag = 0
                ' With CompareMethod.Text the match ignores case and also finds the start of
                ' "\pard".
                xpoint = InStr(xpoint, smain, mypar, CompareMethod.Text)
                If xpoint = 0 Then
                    Exit Do
                End If
                ' xtemp keeps where the run's first "\par" begins, which is where mode 2 inserts a
                ' second break.
                Dim xtemp As Long = xpoint
                i = 0
                Do
                    If xpoint > ltemp Then
                        Exit Do
                    End If
                    myp = Mid(smain, xpoint, 1)
                    st1 = ""
                    st2 = ""
                    ' st1 and st2 stay empty near the end of the string, so the last few
                    ' characters are only examined one at a time.
                    If xpoint + 4 < ltemp Then
                        st1 = Mid(smain, xpoint, 4)
                        If (xpoint + 5) < ltemp Then
                            st2 = Mid(smain, xpoint, 5)
                        End If
                    End If
                    'IF NOT SKIP BECAUSE THIS IS MORE PAR MARKER
                    If st2 = mypard Then
                        xpoint = xpoint + 5
                        GoTo again
                    End If
                    If st1 = mypar Then
                        ' A paragraph's text follows "\par" and its line end directly, as it would
                        ' follow a space, so text there ends the run.
                        i = 1
                        If n = 1 Then
                            If iflag = 1 Then
                                ' Cuts "\par" plus its two-character line end (6 characters, as in
                                ' myparline). The kept length ltemp - xpoint - 5 is exactly the
                                ' rest of the string after those 6.
                                smain = Mid(smain, 1, xpoint - 1) + Mid(smain, (xpoint + 6), (ltemp - xpoint - 5))
                                ltemp = ltemp - 6
                            ElseIf iflag = 0 Then
                                iflag = 1
                                xpoint = xpoint + 6
                            End If

                        ElseIf n = 2 Then
                            If iflag = 0 Then
                                iflag = 1
                                xpoint = xpoint + 6
                            ElseIf iflag = 1 Then
                                iflag = 2
                                xpoint = xpoint + 6
                            Else
                                smain = Mid(smain, 1, xpoint - 1) + Mid(smain, (xpoint + 6), (ltemp - xpoint - 5))
                                ltemp = ltemp - 6
                            End If
                        End If
                    ElseIf myp = " " Then
                        i = 1
                        xpoint = xpoint + 1
                    ElseIf myp = "\" Then
                        i = 0
                        xpoint = xpoint + 1
                    Else
                        If i = 1 Then
                            xasc = Asc(myp)
                            ' Codes 21 to 122 take in printable ASCII up to "z" but leave out the
                            ' braces, so a letter, digit or punctuation mark after a space or
                            ' "\par" ends the run.
                            If xasc > 20 And xasc < 123 Then
                                If n = 2 And iflag = 1 Then
                                    ' In mode 2 a run with only one break gets "\par" and CRLF
                                    ' inserted before its first "\par". xpoint then moves 6 to
                                    ' stay on the same character.
                                    smain = Mid(smain, 1, xtemp - 1) + myparline + Mid(smain, xtemp, (ltemp - xtemp + 1))
                                    ltemp = ltemp + 6
                                    xpoint = xpoint + 6
                                End If
                                i = 0
                                iflag = 0
                                GoTo again
                            End If
                        End If
                        ' Line ends, and characters after a control word, only advance the scan.
                        xpoint = xpoint + 1
                    End If
                Loop
again:
            Loop
        End If
        rtb.Rtf = smain
    End Sub

    ''' <summary>
    ''' Returns 1 when the character after xpoint2 in smain has a code from 48 to 122. It also
    ''' returns 1 when a 10-character window around xpoint2 holds one of the listed abbreviations or
    ''' a double dot, and 0 otherwise.
    ''' </summary>
    Function killgotone()
        Dim xzr As String
        Dim xl As Long
        Dim xl0 As Long = 0
        Dim ax As Integer
        Dim xr As Byte = 0
        xl = Len(smain)
        ' The next-character test needs at least two characters beyond xpoint2 and reads the one
        ' at xpoint2 + 1.
        If xl > xpoint2 + 2 Then
            ax = Asc(Mid(smain, xpoint2 + 1, 1))
            If ax > 47 And ax < 123 Then
                xr = 1
            End If
        End If
        ' The window starts at xpoint2 - 5 and is 10 characters long, so xpoint2 10 covers
        ' positions 5 to 14. Matches ignore case, and if either bound fails, xl0 stays 0.
        If xpoint2 > 6 And xl > xpoint2 + 5 Then
            xzr = Mid(smain, xpoint2 - 5, 10)
            xl0 = InStr(1, xzr, "etc.", CompareMethod.Text)
            If xl0 <= 0 Then
                xl0 = InStr(1, xzr, "a.m.", CompareMethod.Text)
                If xl0 <= 0 Then
                    xl0 = InStr(1, xzr, "p.m.", CompareMethod.Text)
                    If xl0 <= 0 Then
                        xl0 = InStr(1, xzr, "i.e.", CompareMethod.Text)
                        If xl0 <= 0 Then
                            xl0 = InStr(1, xzr, "e.g.", CompareMethod.Text)
                            If xl0 <= 0 Then
                                xl0 = InStr(1, xzr, "i. e.", CompareMethod.Text)
                                If xl0 <= 0 Then
                                    xl0 = InStr(1, xzr, "e. g.", CompareMethod.Text)
                                    If xl0 <= 0 Then
                                        xl0 = InStr(1, xzr, "..", CompareMethod.Text)
                                        If xl0 <= 0 Then
                                            xl0 = InStr(1, xzr, ". .", CompareMethod.Text)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If xl0 > 0 Then
            xr = 1
        End If
        Return xr
    End Function
    ''' <summary>
    ''' Returns 1 when the same 10-character window around xpoint2 contains "http:" or "https:" in
    ''' any case, else 0. Both searches are needed because "https:" does not contain "http:".
    ''' </summary>
    Function killsemigotone()
        Dim xzr As String
        Dim xl As Long
        Dim xl0 As Long = 0
        Dim xr As Byte = 0
        xl = Len(smain)
        If xpoint2 > 6 And xl > xpoint2 + 5 Then
            xzr = Mid(smain, xpoint2 - 5, 10)
            xl0 = InStr(1, xzr, "http:", CompareMethod.Text)
            If xl0 <= 0 Then
                xl0 = InStr(1, xzr, "https:", CompareMethod.Text)
            End If
        End If
        If xl0 > 0 Then
            xr = 1
        End If
        Return xr
    End Function
    ''' <summary>
    ''' Returns 1 when a speech verb appears at or shortly after xpoint2 in smain. It first checks
    ''' the 8 characters from xpoint2 for three short words, then, if text remains, a 30-character
    ''' window for the longer list. The window is left in the shared smain3, replacing the Word
    ''' result spellsave compares.
    ''' </summary>
    Function nextword()
        Dim xzr As Long = 0
        Dim xr As Byte
        ' Unless smain runs beyond xpoint2 + 8, nothing is searched and xr keeps its default 0.
        If xpoint2 + 8 < Len(smain) Then
            smain3 = Mid(smain, xpoint2, 8)
            xzr = 0
            xr = 0
            xzr = InStr(1, smain3, "said", CompareMethod.Text)
            If xzr <= 0 Then
                xzr = InStr(1, smain3, "asked", CompareMethod.Text)
                If xzr <= 0 Then
                    xzr = InStr(1, smain3, "cried", CompareMethod.Text)
                    If xzr <= 0 Then
                        If xpoint2 + 22 < Len(smain) Then
                            ' Only xpoint2 + 22 is checked, so Mid may return fewer than 30
                            ' characters near the end of smain.
                            smain3 = Mid(smain, xpoint2, 30)
                            xzr = InStr(1, smain3, "admonished", CompareMethod.Text)
                            If xzr <= 0 Then
                                xzr = InStr(1, smain3, "asked", CompareMethod.Text)
                                If xzr <= 0 Then
                                    xzr = InStr(1, smain3, "chided", CompareMethod.Text)
                                    If xzr <= 0 Then
                                        xzr = InStr(1, smain3, "commanded", CompareMethod.Text)
                                        If xzr <= 0 Then
                                            xzr = InStr(1, smain3, "cried", CompareMethod.Text)
                                            If xzr <= 0 Then
                                                xzr = InStr(1, smain3, "demanded", CompareMethod.Text)
                                                If xzr <= 0 Then
                                                    xzr = InStr(1, smain3, "explained", CompareMethod.Text)
                                                    If xzr <= 0 Then
                                                        xzr = InStr(1, smain3, "growled", CompareMethod.Text)
                                                        If xzr <= 0 Then
                                                            xzr = InStr(1, smain3, "grumbled", CompareMethod.Text)
                                                            If xzr <= 0 Then
                                                                xzr = InStr(1, smain3, "laughed", CompareMethod.Text)
                                                                If xzr <= 0 Then
                                                                    xzr = InStr(1, smain3, "mumbled", CompareMethod.Text)
                                                                    If xzr <= 0 Then
                                                                        xzr = InStr(1, smain3, "ordered", CompareMethod.Text)
                                                                        If xzr <= 0 Then
                                                                            xzr = InStr(1, smain3, "related", CompareMethod.Text)
                                                                            If xzr <= 0 Then
                                                                                xzr = InStr(1, smain3, "repeated", CompareMethod.Text)
                                                                                If xzr <= 0 Then
                                                                                    xzr = InStr(1, smain3, "replied", CompareMethod.Text)
                                                                                    If xzr <= 0 Then
                                                                                        xzr = InStr(1, smain3, "said", CompareMethod.Text)
                                                                                        If xzr <= 0 Then
                                                                                            xzr = InStr(1, smain3, "saying", CompareMethod.Text)
                                                                                            If xzr <= 0 Then
                                                                                                xzr = InStr(1, smain3, "screamed", CompareMethod.Text)
                                                                                                If xzr <= 0 Then
                                                                                                    xzr = InStr(1, smain3, "shouted", CompareMethod.Text)
                                                                                                    If xzr <= 0 Then
                                                                                                        xzr = InStr(1, smain3, "snapped", CompareMethod.Text)
                                                                                                        If xzr <= 0 Then
                                                                                                            xzr = InStr(1, smain3, "snickered", CompareMethod.Text)
                                                                                                            If xzr <= 0 Then
                                                                                                                xzr = InStr(1, smain3, "stammered", CompareMethod.Text)
                                                                                                                If xzr <= 0 Then
                                                                                                                    xzr = InStr(1, smain3, "stated", CompareMethod.Text)
                                                                                                                    If xzr <= 0 Then
                                                                                                                        xzr = InStr(1, smain3, "yelled", CompareMethod.Text)
                                                                                                                    End If
                                                                                                                End If
                                                                                                            End If
                                                                                                        End If
                                                                                                    End If
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
            End If
        End If
        If xzr > 0 Then
            xr = 1
        End If
        Return xr
    End Function

    ''' <summary>
    ''' Edits the box around xpoint according to mode m and moves xpoint by the change, so it stays
    ''' on the same text. Modes 1 and 2 add one or two spaces after the character at index xpoint -
    ''' 2, mode 3 deletes the character at index xpoint - 1, and mode 4 offers to capitalize a
    ''' lowercase letter there.
    ''' </summary>
    Sub spaceadd(ByVal m)
        ' The character is read from index xpoint - 2 when possible, falling back to xpoint - 1 or
        ' 0 near the start of the box.
        If xpoint > 1 Then
            rtb.SelectionStart = xpoint - 2
        ElseIf xpoint > 0 Then
            rtb.SelectionStart = xpoint - 1
        Else
            rtb.SelectionStart = 0
        End If
        rtb.SelectionLength = 1
        Dim xtemp0 As String = rtb.SelectedText
        If m = 1 Then
            rtb.SelectionStart = xpoint - 2
            rtb.SelectionLength = 1
            ' Writing the character back with a space appended inserts the space after it. With
            ' xpoint 6, the character at index 4 gets a space and xpoint becomes 7.
            rtb.SelectedText = xtemp0 + " "
            xpoint = xpoint + 1
        ElseIf m = 2 Then
            rtb.SelectionStart = xpoint - 2
            rtb.SelectionLength = 1
            rtb.SelectedText = xtemp0 + "  "
            xpoint = xpoint + 2
        ElseIf m = 3 Then
            rtb.SelectionStart = xpoint - 1
            rtb.SelectionLength = 1
            rtb.SelectedText = ""
            xpoint = xpoint - 1
        ElseIf m = 4 Then
            rtb.SelectionStart = xpoint - 1
            ' Asc reads the first character of the selection, which now starts at index xpoint -
            ' 1.
            Dim xasc2 As Integer = Asc(rtb.SelectedText)
            If xasc2 > 96 And xasc2 < 123 Then
                ' nextword searches near xpoint2 in the snapshot, not near xpoint in the box.
                If nextword() <= 0 Then
                    ' Subtracting 32 turns a lowercase ASCII letter into its capital, as 97 "a" to
                    ' 65 "A".
                    xasc2 = xasc2 - 32
                    xtemp0 = Chr(xasc2)
                    Dim cback As Color = rtb.SelectionBackColor
                    rtb.SelectionBackColor = Color.Yellow
                    ' The letter stays highlighted yellow while the question shows, and xasc2 is
                    ' reused for the answer. The saved back color is restored on that one
                    ' character afterward.
                    xasc2 = MsgBox("Capitalize this letter to:  " + xtemp0 + "  ?", MsgBoxStyle.YesNoCancel, "Capitalize me?")
                    ' Cancel sets askchange to 2, and No changes nothing.
                    If xasc2 = vbYes Then
                        rtb.SelectedText = xtemp0
                    ElseIf xasc2 = vbCancel Then
                        askchange = 2
                    End If
                    rtb.SelectionStart = xpoint - 1
                    rtb.SelectionLength = 1
                    rtb.SelectionBackColor = cback
                End If
            End If
        End If
    End Sub

End Class
