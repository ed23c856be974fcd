' Handles document-wide commands of the WordProc form: find-and-replace over a selection,
' reflowing line breaks, new documents and templates, date insertion, printing and the save check
' on close. Replacement works through shared fields: smain holds the text searched, xpoint tracks
' the matching position in rtb and xpoint2 the selection length, so callers set all three before
' findreplacepart runs. Printing shares StringToPrint, PrintFont and PrintPageSettings between the
' menu handlers and the PrintPage handler, which uses up StringToPrint page by page. The close
' check compares lengths recorded by savelength with the current ones through change.
Imports System.Drawing.Drawing2D


Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

#Region "Find and Replace"

    ''' <summary>
    ''' Replaces each case-insensitive match of s1 in smain by s2 inside rtb, keeping xpoint (the
    ''' rtb position of the search point) and xpoint2 (the selection length) in step as lengths
    ''' change. InStr gives 1-based positions in smain, which become rtb offsets by adding the
    ''' distance moved since i. Worked: smain "ab ab", s1 "ab", s2 "x", xpoint 10: the match at 1 is
    ''' rtb 10..11 and is replaced, xpoint goes to 9 and then 11; the next match at 4 moves it by
    ''' 4-3 to 12, where "ab" now sits.
    ''' </summary>
    Public Sub findreplacepart(ByVal s1, ByVal s2)

        Dim pointer As Long
        Dim i As Long
        Dim slen1, slen2, stop1 As Long

        stop1 = Len(smain)
        slen1 = Len(s1)
        slen2 = Len(s2)

        pointer = 1

        i = pointer
        Do


            ' CompareMethod.Text makes the search ignore case; a result of 0 means no further
            ' match.
            pointer = InStr(i, smain, s1, CompareMethod.Text)

            If pointer = 0 Or pointer > stop1 Then Exit Do
            If pointer = 0 Then Exit Do
            xpoint = xpoint + pointer - i
            rtb.SelectionStart = xpoint
            rtb.SelectionLength = slen1
            ' The match is selected in rtb first, so findformat and the replacement both act on
            ' the found text.
            findformat(rtb.SelectedText)


            ' Values 1, 2 and 3 pass s2 through smallletters, capletters or titleletters; because
            ' s2 itself is reassigned, every later match receives the already converted text.
            If findcase > 0 Then
                If findcase = 1 Then s2 = smallletters(s2)
                If findcase = 2 Then s2 = capletters(s2)
                If findcase = 3 Then s2 = titleletters(s2)
            End If

            rtb.SelectedText = s2
            ' xpoint moves back by the length difference, and xpoint2 grows or shrinks by the same
            ' amount so callers can reselect the changed range.
            xpoint = xpoint - slen1 + slen2
            xpoint2 = xpoint2 - slen1 + slen2

            ' A match starting on the last character of smain ends the loop at once.
            If pointer >= stop1 Then Exit Do
            ' The search resumes after the end of the match in smain; the same step on xpoint
            ' keeps it aligned with i.
            i = pointer + slen1
            xpoint = xpoint + slen1
        Loop

        ' The selection is left collapsed at the start of the document.
        rtb.SelectionStart = 0
        rtb.SelectionLength = 0

    End Sub


    ''' <summary>
    ''' Reflows the selection: paired breaks ^p^p are masked as "$#", each remaining single ^p
    ''' becomes a space, then the masks become ^p^p again, so lines join into running text while
    ''' blank-line paragraph breaks stay. xpoint0 is the fixed selection start; before each pass
    ''' xpoint is reset to it, and the selection is rebuilt from xpoint0 with xpoint2, the length
    ''' the previous pass left, and smain is reread from it.
    ''' </summary>
    Public Sub wordwrapextreme()
        xpoint2 = Len(rtb.SelectedText)

        xpoint = rtb.SelectionStart
        xpoint0 = xpoint
        Dim s1, s2 As String
        smain = rtb.SelectedText
        s1 = "^p^p"
        s2 = "$#"

        s1 = findcontrolchar(s1)
        findreplacepart(s1, s2)
        rtb.SelectionStart = xpoint0
        xpoint = xpoint0
        rtb.SelectionLength = xpoint2
        smain = rtb.SelectedText
        s1 = "^p"
        s2 = " "
        s1 = findcontrolchar(s1)
        findreplacepart(s1, s2)
        xpoint = xpoint0
        rtb.SelectionStart = xpoint0
        rtb.SelectionLength = xpoint2
        smain = rtb.SelectedText
        s1 = "$#"
        s2 = "^p^p"
        s2 = findcontrolchar(s2)
        findreplacepart(s1, s2)
        rtb.SelectionStart = xpoint0
        rtb.SelectionLength = xpoint2


    End Sub

#End Region


#Region "Creating New Documents, Fax Cover Sheet Formats, Inserting Date Formats"

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click

        ' Only Yes clears the document, and nothing is saved first.
        If MsgBox("You want to delete this whole document without first saving it?", MsgBoxStyle.YesNo, "Warning:  Document Delete") = MsgBoxResult.Yes Then makenew()

    End Sub

    Public Sub makenew()

        'This Sub creates a New Document

        rtb.Rtf = ""
        ' Clearing Rtf removes text and formatting together.
        stack1 = "" : stack2 = "" : stack3 = ""

        clearboldetc()

        ' Every toggle and alignment button gets the brushlight colour, the idle look; goleft
        ' below then marks only the left button.
        Bulletrtf.BackColor = brushlight.BackColor
        LineNumber.BackColor = brushlight.BackColor
        Bullet.BackColor = brushlight.BackColor
        cmdpar.BackColor = brushlight.BackColor
        cmdptab.BackColor = brushlight.BackColor
        cmdleft.BackColor = brushlight.BackColor
        cmdright.BackColor = brushlight.BackColor
        cmdcenter.BackColor = brushlight.BackColor
        FormatBrush.BackColor = brushlight.BackColor
        txtfind.Text = ""
        txtreplace.Text = ""
        txtcolor.Text = ""
        findhide()
        rtb.SelectAll()
        ' startme=0 keeps the font and size boxes from asking their questions while they are set.
        Dim oldstart As Integer = startme
        startme = 0
        cbofont.Text = "Times New Roman"
        rtb.SelectAll()
        cbosize.Text = "17"
        startme = oldstart
        ' rtb gets the same font directly, matching the values just placed in the boxes.
        rtb.SelectionFont = New Font("Times New Roman", 17, FontStyle.Regular)
        rtb.SelectionLength = 0
        rtb.SelectionAlignment = HorizontalAlignment.Left
        goleft()
        rtb.Focus()


    End Sub

#Region "PrintFont, Print Preview etc."

    ''' <summary>
    ''' Takes the print font from the first character: that one-character selection goes through
    ''' getformat and giveformat, and its SelectionFont becomes PrintFont for every page. The caret
    ''' ends up at the start as a side effect.
    ''' </summary>
    Public Sub printfnt()
        rtb.SelectionStart = 0
        rtb.SelectionLength = 1
        getformat()
        giveformat()
        PrintFont = rtb.SelectionFont
    End Sub

    Private Sub mnuprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuprint.Click
        Try
            ' PrintPageSettings is the object the page setup dialog edits, so margins and paper
            ' chosen there carry into printing.
            PrintDocument1.DefaultPageSettings = PrintPageSettings
            ' StringToPrint is refilled with the whole plain text; PrintPage takes it page by
            ' page.
            StringToPrint = rtb.Text
            ' A plain controller before each of the two dialogs: Mono's print dialog wraps the one it
            ' finds, and its preview keeps a wrapped one, so Print and Preview spoilt each other.
            PrintDocument1.PrintController = New Printing.StandardPrintController
            PrintDialog1.Document = PrintDocument1
            Dim dlgResult As DialogResult = PrintDialog1.ShowDialog
            ' The print font is read again after the dialog and before printing starts.
            printfnt()
            If dlgResult = DialogResult.OK Then
                PrintDocument1.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub



    ''' <summary>
    ''' Draws as much of StringToPrint as fits inside the margins and keeps the rest for the next
    ''' page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim sf As New StringFormat
        printfnt()
        ' The page is measured and drawn in points (margins are in hundredths of an inch): in the
        ' default Display unit Mono measures text as if a point were one unit, so pages lost lines.
        ' A preview page (a bitmap) keeps the default unit: in points Mono draws its text up and to
        ' the left of the rectangle and cuts it.
        Dim scale As Single = 1
        If Not PrintDocument1.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            ' 0.72 turns hundredths of an inch into points (72 per inch): a 100-unit margin
            ' becomes 72 points.
            scale = 0.72F
        End If
        Dim RectF As New RectangleF(e.MarginBounds.Left * scale, e.MarginBounds.Top * scale, e.MarginBounds.Width * scale, e.MarginBounds.Height * scale)
        ' The measuring box is one print-font line shorter than the drawing rectangle, so the text
        ' counted as fitting is drawn with a line to spare.
        Dim SizeF As New SizeF(RectF.Width, RectF.Height - PrintFont.GetHeight(e.Graphics))
        Dim NumberOfCharsFit, NumberOfLinesFilled As Integer
        Dim s As String

        ' Word trimming makes the fitted count end at a word, so a page break does not split a
        ' word.
        sf.Trimming = StringTrimming.Word
        e.Graphics.MeasureString(StringToPrint, PrintFont, SizeF, sf, NumberOfCharsFit, NumberOfLinesFilled)
        s = StringToPrint.Substring(0, NumberOfCharsFit)
        e.Graphics.DrawString(s, PrintFont, Brushes.Black, RectF, sf)
        ' Leftover text starts the next page; once everything fits, StringToPrint is refilled from
        ' rtb so a later print or preview starts from the top.
        If NumberOfCharsFit < StringToPrint.Length Then
            StringToPrint = StringToPrint.Substring(NumberOfCharsFit)
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            StringToPrint = rtb.Text
        End If
    End Sub


    Private Sub mnupagesetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnupagesetup.Click
        Try
            printfnt()
            ' The dialog edits PrintPageSettings in place, the same object print and preview
            ' assign to the document.
            PageSetupDialog1.PageSettings = PrintPageSettings
            PageSetupDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        Try
            printfnt()
            PrintDocument1.DefaultPageSettings = PrintPageSettings
            ' The text is reset here as well, since an earlier run may have left StringToPrint
            ' part-used.
            StringToPrint = rtb.Text
            PrintDocument1.PrintController = New Printing.StandardPrintController
            PrintPreviewDialog1.Document = PrintDocument1
            PrintPreviewDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Loads template text s1 as a new document: makenew resets everything, Text replaces the
    ''' content, and the whole new text is selected and set to Times New Roman 17 before the
    ''' selection collapses to the start.
    ''' </summary>
    Public Sub formend(ByVal s1)

        makenew()
        rtb.SelectionFont = New Font("Times New Roman", 17, FontStyle.Regular)
        rtb.Text = s1
        rtb.SelectionStart = 0
        rtb.SelectionLength = Len(s1)

        rtb.SelectionFont = New Font("Times New Roman", 17, FontStyle.Regular)
        rtb.SelectionLength = 0


    End Sub


    Public Sub fax1()

        ' This Sub creates a Fax Cover Sheet Format..

        Dim s1, topbot As String
        Dim tab As String = vbTab
        ' Lines are split by vbLf; the dashed topbot rule frames the title, the details block and
        ' the message area, and the run of breaks after Message: leaves blank lines to type into.
        Dim ent As String = vbLf
        topbot = "---------------------------------------------------------------------------"
        s1 = topbot & ent & "FAX COVER SHEET" & ent & topbot & ent & "Date:" & tab & tab & ent
        s1 = s1 & "To:" & vbTab & tab & tab & ent
        s1 = s1 & "To Fax:" & tab & tab & ent & ent
        s1 = s1 & "From:" & tab & tab & ent
        s1 = s1 & "From Fax:" & tab & ent
        s1 = s1 & "Pages Total:" & tab & ent
        s1 = s1 & topbot & ent
        s1 = s1 & "Attention and Subject:" & tab & ent & ent
        s1 = s1 & topbot & ent
        s1 = s1 & "Message:" & ent & ent & ent & ent & ent & ent & ent & ent & ent & ent & ent & ent & ent & ent & ent & topbot

        formend(s1)


    End Sub

    Private Sub LoadFaxFormToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadFaxFormToolStripMenuItem.Click

        fax1()


    End Sub




    Private Sub InsertDateMonthDayYearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDateMonthDayYearToolStripMenuItem.Click

        insertdate("{0:MM/dd/yyyy}")

    End Sub

    Private Sub InsertDateDayMonthYearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDateDayMonthYearToolStripMenuItem.Click

        insertdate("{0:dd/MM/yyyy}")

    End Sub


    Private Sub InsertDateMonthDayYearToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDateMonthDayYearToolStripMenuItem1.Click

        insertdate("{0:MMMM dd, yyyy}")

    End Sub

    Private Sub InsertDateDayMonthYearToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDateDayMonthYearToolStripMenuItem1.Click

        insertdate("{0:dd MMMM, yyyy}")

    End Sub


    ''' <summary>
    ''' s1 is a composite format whose {0} item takes the current local time; MM gives the two-digit
    ''' month and MMMM the month name in the current culture. Collapsing the selection first puts
    ''' the date at the caret without replacing selected text.
    ''' </summary>
    Public Sub insertdate(ByVal s1)

        rtb.SelectionLength = 0
        rtb.SelectedText = String.Format(s1, System.DateTime.Now)

    End Sub

#End Region


#Region "Other Text Box Responses"

    Private Sub txtfind_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfind.KeyPress

        ' Escape clears the box.
        Select Case Asc(e.KeyChar)
            Case Keys.Escape
                txtfind.Text = ""
        End Select

    End Sub

    Private Sub txtfind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfind.TextChanged

        ' Any edit in either find or replace box sets the button caption back to FIND.
        cmdfind.Text = "FIND"

    End Sub


    Private Sub txtreplace_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtreplace.KeyPress

        Select Case Asc(e.KeyChar)
            Case Keys.Escape
                txtreplace.Text = ""
        End Select

    End Sub

    Private Sub txtreplace_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtreplace.TextChanged

        cmdfind.Text = "FIND"

    End Sub

#End Region


#Region "Left Margin Routine"

    ''' <summary>
    ''' Marks the left button as the active alignment (light blue, the other two idle) and
    ''' left-aligns the selection.
    ''' </summary>
    Public Sub goleft()

        cmdleft.BackColor = Color.LightBlue
        cmdright.BackColor = brushlight.BackColor
        cmdcenter.BackColor = brushlight.BackColor
        rtb.SelectionAlignment = HorizontalAlignment.Left

    End Sub

#End Region


#Region "Changes in Document that should trigger Save When Exit Program"



    ''' <summary>
    ''' Records the text length and RTF length as the baseline that change compares against.
    ''' </summary>
    Public Sub savelength()

        starttext = rtb.TextLength
        startrtf = Len(rtb.Rtf)

    End Sub

    ''' <summary>
    ''' Returns 0 when both lengths still match, 1 when only the text length differs and 2 whenever
    ''' the RTF length differs. Only lengths are compared, so swapping one letter for another with
    ''' the same formatting counts as no change, while making a word bold alters only the RTF length
    ''' and gives 2.
    ''' </summary>
    Public Function change()

        Dim result As Byte = 0
        If starttext <> rtb.TextLength Then result = 1
        If startrtf <> Len(rtb.Rtf) Then result = 2
        Return result

    End Function

    Private Sub WordProc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim response As Byte

        If change() > 0 Then

            response = MsgBox("Would you like to Save the Current File First?", MsgBoxStyle.YesNoCancel, "File Save Question")
            ' Yes saves and then closes, No closes without saving, Cancel keeps the form open.
            ' A save that did not happen (its dialog cancelled) keeps the form open too.
            If response = MsgBoxResult.Yes Then
                saveme()
                If change() > 0 Then e.Cancel = True

            ElseIf response = MsgBoxResult.Cancel Then
                e.Cancel = True

            End If


        Else

            ' With no change it still asks; No and Cancel both keep the program open.
            response = MsgBox("Exit the Program = Yes?", MsgBoxStyle.YesNoCancel, "File Save Question")
            If response <> MsgBoxResult.Yes Then e.Cancel = True


        End If


    End Sub

#End Region


#Region "Double Space Wordwrap Removal"

    Private Sub DblSpaceWwToSingleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DblSpaceWwToSingleToolStripMenuItem.Click

        ' Double breaks are masked as "$$" before extwordwrap so they survive; afterwards each one
        ' is restored as a single ^p. smain is refreshed before each findreplace, as in extwordwrap.
        smain = rtb.Text
        findreplace(findcontrolchar("^p^p"), "$$")


        extwordwrap()
        smain = rtb.Text
        findreplace("$$", findcontrolchar("^p"))

    End Sub

    ''' <summary>
    ''' Keeps breaks only after sentence ends: a ^p after ".", "!" or "?" is masked as "$$" with its
    ''' punctuation kept, extwordwrap handles the remaining breaks, and each mask becomes one ^p
    ''' again.
    ''' </summary>
    Private Sub PWwToSingleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PWwToSingleToolStripMenuItem.Click

        smain = rtb.Text
        findreplace(findcontrolchar(".^p"), ".$$")

        smain = rtb.Text
        findreplace(findcontrolchar("!^p"), "!$$")

        smain = rtb.Text
        findreplace(findcontrolchar("?^p"), "?$$")

        extwordwrap()

        smain = rtb.Text
        findreplace("$$", findcontrolchar("^p"))

    End Sub

#End Region


    ''' <summary>
    ''' The designer's components container is disposed only on an explicit dispose; Finally makes
    ''' the base Form cleanup run even if that throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
