' Handlers on the editor form that move content between the rich text box rtb, the clipboard and
' the picture boxes, and that show full-screen help pages. Pasted text goes in as plain text
' unless it is raw RTF, and clipboard images are scaled to a typed size in inches before being
' pasted at the caret. image1 holds the working image and image2 the last resized or displayed
' one, shared by the resize, last-image and help routines. Help pages save the form bounds in
' scloc before going full screen, and endhelp restores them. The spelling converters fill dic from
' a word table, set askchange, then run checkspell.
Option Explicit On

Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set in rtb_MouseUp to the cursor rtb had just before an embedded object was selected and the
    ''' cursor switched to SizeAll.
    ''' </summary>
    Private savedcursor As Cursor

    Private Sub HELPOnClipCodesToolStripMenuItem_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles HELPOnClipCodesToolStripMenuItem.Click
        MsgBox("f12 TRANSFER Code for bold, italics, more to email and other" & vbLf & "f11 TEXT only is the safest, no bold, italics, color, other" & vbLf & "Alt-c  RTF code includes the hidden commands to make RTF work" & vbLf & "f8  HTML code would go into html code areas only." & vbLf & vbLf & "Best not to change the screen or click it after you begin." & vbLf & "When done, use 'ctrl v' to paste where you wish it.", MsgBoxStyle.Information, "Clipboard options")
    End Sub

    ''' <summary>
    ''' Lays the web control exactly over rtb's bounds, so it covers the editor until WebInvisible
    ''' hides it again.
    ''' </summary>
    Private Sub WebVisibleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WebVisibleToolStripMenuItem.Click
        web.Top = rtb.Top
        web.Left = rtb.Left
        web.Width = rtb.Width
        web.Height = rtb.Height
        web.Visible = True
    End Sub
    Private Sub WebInvisibleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WebInvisibleToolStripMenuItem.Click
        web.Visible = False
    End Sub
    ''' <summary>
    ''' Highlights the Bold, Italics, Underline and Strikeout buttons in light blue when the caret
    ''' or selection has that style, and resets them to brushlight's back color otherwise.
    ''' </summary>
    Public Sub getbutcolor() 'get color at insertion point
        ' SelectionFont is Nothing when the selection mixes fonts, so the property reads throw.
        ' The Catch swallows that and the buttons keep their previous colors.
        Try
            If rtb.SelectionFont.Bold Then
                Bold.BackColor = Color.LightBlue
            Else
                Bold.BackColor = brushlight.BackColor
            End If
            If rtb.SelectionFont.Italic Then
                Italics.BackColor = Color.LightBlue
            Else
                Italics.BackColor = brushlight.BackColor
            End If
            If rtb.SelectionFont.Underline Then
                Underline.BackColor = Color.LightBlue
            Else
                Underline.BackColor = brushlight.BackColor
            End If
            If rtb.SelectionFont.Strikeout Then
                Strikeout.BackColor = Color.LightBlue
            Else
                Strikeout.BackColor = brushlight.BackColor
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds an HTML string from the selection, or from the whole document when nothing is
    ''' selected, by copying its RTF into the helper box rtc and reading rtc one character at a
    ''' time. It returns an empty string when the copied text is empty.
    ''' </summary>
    Public Function htmlclipboard()
        Dim mystr = "" : Dim i As Integer : Dim first As Long : Dim last As Long
        If rtb.SelectionLength > 0 Then rtc.Rtf = rtb.SelectedRtf Else rtc.Rtf = rtb.Rtf
        If rtc.Text.Length = 0 Then Return mystr

        rtc.Focus()
        first = 0
        last = rtc.TextLength
        ' The first character seeds the running state: its color, font family, size and style
        ' flags open the first span and any b, i, u and del tags.
        rtc.Select(0, 1)
        mystr = "<html>"
        Dim col As String = ColorTranslator.ToHtml(rtc.SelectionColor)
        Dim isbold As Boolean = rtc.SelectionFont.Bold
        Dim isitalic As Boolean = rtc.SelectionFont.Italic
        Dim isunderline As Boolean = rtc.SelectionFont.Underline
        Dim style As String = rtc.SelectionFont.FontFamily.Name
        Dim size As Single = rtc.SelectionFont.Size
        Dim isstrikeout As Boolean = rtc.SelectionFont.Strikeout
        mystr = mystr & "<span style=" & """" & "font-family: " & style & "; font-size: " & size & "pt; color: " & col & """>"
        If isbold = True Then mystr = mystr & "<b>"
        If isitalic = True Then mystr = mystr & "<i>"
        If isunderline = True Then mystr = mystr & "<u>"
        If isstrikeout = True Then mystr = mystr & "<del>"
        mystr = mystr & Net.WebUtility.HtmlEncode(rtc.Text.Substring(0, 1))
        ' i is 1-based for Mid but Select is 0-based, so Select(i - 1, 1) and Mid(rtc.Text, i, 1)
        ' address the same character. Each pass compares that character's format with the previous
        ' one and emits only the tags for what changed.
        For i = 2 To rtc.Text.Length
            rtc.Select(i - 1, 1)
            ' A line feed gets a br before the encoded line feed itself, so line breaks survive in
            ' HTML.
            If rtc.Text.Substring(i - 1, 1) = vbLf Then mystr = mystr & "<br>"
            ' VB parses "a = b = False" as "(a = b) = False", so each test means "differs". A
            ' change in color, family or size closes the current span and opens a new one with the
            ' new values.
            If ColorTranslator.ToHtml(rtc.SelectionColor) = col = False Or rtc.SelectionFont.FontFamily.Name = style = False Or rtc.SelectionFont.Size = size = False Then mystr = mystr & "</span><span style=" & """" & "font-family: " & rtc.SelectionFont.FontFamily.Name & "; font-size: " & rtc.SelectionFont.Size & "pt; color: " & ColorTranslator.ToHtml(rtc.SelectionColor) & """>"
            ' A style flag that changed emits its closing tag if it is now off, or its opening tag
            ' if it is now on. For "ab" with only b bold, the output is span, then a, then the b
            ' tag, then b, then the closing b tag from the end of the method.
            If rtc.SelectionFont.Bold = isbold = False Then
                If rtc.SelectionFont.Bold = False Then mystr = mystr & "</b>" Else mystr = mystr & "<b>"
            End If
            If rtc.SelectionFont.Italic = isitalic = False Then
                If rtc.SelectionFont.Italic = False Then mystr = mystr & "</i>" Else mystr = mystr & "<i>"
            End If
            If rtc.SelectionFont.Underline = isunderline = False Then
                If rtc.SelectionFont.Underline = False Then mystr = mystr & "</u>" Else mystr = mystr & "<u>"
            End If
            If rtc.SelectionFont.Strikeout = isstrikeout = False Then
                If rtc.SelectionFont.Strikeout = False Then mystr = mystr & "</del>" Else mystr = mystr & "<del>"
            End If
            mystr = mystr & Net.WebUtility.HtmlEncode(Mid(rtc.Text, i, 1))
            ' The state is refreshed from the current character so the next pass compares against
            ' it.
            col = ColorTranslator.ToHtml(rtc.SelectionColor)
            isbold = rtc.SelectionFont.Bold
            isitalic = rtc.SelectionFont.Italic
            isunderline = rtc.SelectionFont.Underline
            isstrikeout = rtc.SelectionFont.Strikeout
            style = rtc.SelectionFont.FontFamily.Name
            size = rtc.SelectionFont.Size
        Next i
        ' Closes any style tags still open after the last character, before closing the final span
        ' and the html element.
        If isbold = True Then mystr = mystr & "</b>"
        If isitalic = True Then mystr = mystr & "</i>"
        If isunderline = True Then mystr = mystr & "</u>"
        If isstrikeout = True Then mystr = mystr & "</del>"
        mystr = mystr & "</span></html>"
        ' first and last are 0 and the text length, so this selects all of rtc.
        rtc.Select(first, last)
        Return mystr
    End Function
    Public Sub gotop()
        ' Puts the caret at the start of the document and gives rtb focus so typing continues
        ' there.
        rtb.SelectionStart = 0
        rtb.Focus()
    End Sub
    Public Sub goend()
        ' Moves the caret past the last character of rtb.
        rtb.SelectionStart = Len(rtb.Text)
    End Sub
    Private Sub mnugotop_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles mnugotop.Click
        gotop()
    End Sub
    Private Sub mnugoend_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles mnugoend.Click
        goend()
    End Sub
    Private Sub rtb_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles rtb.MouseUp
        ' A red FormatBrush marks format-brush mode, so each mouse release in rtb calls
        ' formattestoutput.
        If FormatBrush.BackColor = Color.Red Then formattestoutput()
        ' When an embedded object such as a pasted image is selected, the cursor becomes SizeAll.
        ' Any other selection sets the default cursor.
        If rtb.SelectionType = RichTextBoxSelectionTypes.Object Then
            savedcursor = rtb.Cursor
            rtb.Cursor = Cursors.SizeAll
        Else
            rtb.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub mnupaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnupaste.Click
        Dim st As Long, en As Long, myformat As DataFormats.Format
        ' The paste target is chosen by the focused control's name: rtb gets the format-aware
        ' paste below, and the find and replace boxes get plain clipboard text.
        If Me.ActiveControl.Name = "rtb" Then
            ' getformat runs before the paste and giveformat after it, around either the image
            ' paste or the pasted text range.
            getformat()
            ' A clipboard image goes through checkwidth, which asks for a width in inches and
            ' pastes the scaled image, and the text path is skipped.
            If My.Computer.Clipboard.ContainsImage Then checkwidth() : giveformat() : Exit Sub
            myformat = DataFormats.GetFormat(DataFormats.Text)
            rtc.Clear()
            ' Pasting as plain text into rtc exposes raw RTF markup. If the text begins with "{\rtf",
            ' it is inserted into rtb as formatted RTF instead.
            rtc.Paste(myformat)
            ' en is reused here. When rtc holds text, InStr with CompareMethod.Text returns 1 only
            ' when the left-trimmed text starts with "{\rtf" in any letter case.
            en = Len(rtc.Text)
            If en Then
                en = InStr(1, LTrim(rtc.Text), "{\rtf", CompareMethod.Text)
                If en = 1 Then rtb.SelectedRtf = rtc.Text : Exit Sub
            End If
            ' The pasted text is selected from the old caret st to the new caret en. For a caret
            ' at 10 and five pasted characters, en is 15 and the selection is 10 with length 5.
            ' After giveformat, the caret ends at 15 with nothing selected.
            st = rtb.SelectionStart
            rtb.Paste(myformat)
            en = rtb.SelectionStart
            rtb.SelectionStart = st
            rtb.SelectionLength = en - st
            giveformat()
            rtb.SelectionStart = en
            rtb.SelectionLength = 0
        ElseIf Me.ActiveControl.Name = "txtfind" Then
            txtfind.Paste(My.Computer.Clipboard.GetText)
        ElseIf Me.ActiveControl.Name = "txtreplace" Then
            txtreplace.Paste(My.Computer.Clipboard.GetText)
        End If
    End Sub
    Private Sub mnuImageClipboard_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles mnuImageClipboard.Click
        checkwidth()
    End Sub
    Public Sub checkwidth()
        ' Copies the clipboard image into image1, which becomes the working image for all later
        ' resizing, then asks for a width.
        image1.Image = My.Computer.Clipboard.GetImage
        imagewidth()
    End Sub
    Public Sub imagewidth()
        ' image1 is Nothing when the clipboard held no image, so nothing is resized or pasted.
        If image1.Image Is Nothing Then
            MsgBox("Sorry, no stored image we can work wtih" & vbLf & "You would need to delete the old image and" & vbLf & "Reload a new good one", MsgBoxStyle.Critical, "Problem for Resizing") : Exit Sub
        End If
        ' Val gives 0 for a cancelled, empty or non-numeric answer. With 0 the image is pasted at
        ' its original size.
        Dim incri As Double = Val(InputBox("Give desired picture width in inches.  Can use decimals", "Picture Width Control", "7.0"))
        image2.Image = image1.Image
        If incri Then
            ' The width is converted at 96 pixels per inch and the height keeps the aspect ratio.
            ' For 7.0 inches and an 800 by 600 image, the ratio is 0.75 and the new size is 672 by
            ' 504 pixels.
            Dim ratio As Double = image2.Image.Height / image2.Image.Width
            Dim newWidth As Double = incri * 96.0R '96 dpi
            Dim newheight As Double = incri * 96.0R * ratio '96 dpi
            ' ResizeBitmap takes Integer sizes, so the Double pixel values are rounded on the way
            ' in.
            image2.Image = ResizeBitmap(image2.Image, newWidth, newheight)
        End If
        ' The resized image replaces the clipboard contents, and rtb.Paste inserts it at the
        ' caret, or over the selection if one exists.
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(image2.Image)
        rtb.Focus()
        rtb.Paste()
    End Sub
    ''' <summary>
    ''' Mirrors imagewidth, but the typed value sets the height and the width follows from the
    ''' ratio.
    ''' </summary>
    Public Sub imagelength()
        If image1.Image Is Nothing Then
            MsgBox("Sorry, no stored image we can work with" & vbLf & "You would need to delete the old image and" & vbLf & "Reload a new good one", MsgBoxStyle.Critical, "Problem for Resizing") : Exit Sub
        End If
        Dim incre As Double = Val(InputBox("Give desired picture length in inches.  Can use decimals", "Picture Height Control", "4.0"))
        image2.Image = image1.Image
        If incre Then
            ' For 4.0 inches and an 800 by 600 image, the height is 384 pixels and the width is
            ' 384 / 0.75 = 512.
            Dim ratio As Double = image2.Image.Height / image2.Image.Width
            Dim newheight As Double = incre * 96.0R '96 dpi
            Dim newwidth As Double = newheight / ratio
            image2.Image = ResizeBitmap(image2.Image, newwidth, newheight)
        End If
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetImage(image2.Image)
        rtb.Focus()
        rtb.Paste()
    End Sub
    Private Sub mnuimageheight_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles mnuimageheight.Click
        sizemessage(2)
    End Sub
    Private Sub mnuimagewidth_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles mnuimagewidth.Click
        sizemessage(1)
    End Sub
    ''' <summary>
    ''' n = 2 resizes by height and any other value by width, after a notice that only image1, the
    ''' last image loaded, is affected.
    ''' </summary>
    Public Sub sizemessage(ByVal n)
        If image1.Image Is Nothing Then
            MsgBox("Sorry, no stored image we can work with.  You" & vbLf & "would need to reload a new one, and highlight" & vbLf & "and delete any old images you may no longer wish.", MsgBoxStyle.Critical, "Problem for Resizing") : Exit Sub
        End If
        MsgBox("This will only change size of the last image loaded." & vbLf & "If cursor has changed from that image, highlight" & vbLf & "again the location this image should go.  When done?" & vbLf & "Highlight and delete images no longer needed.", MsgBoxStyle.Information, "Important Resizing Information")
        If n = 2 Then imagelength() Else imagewidth()
    End Sub
    ''' <summary>
    ''' Loads any file the user picks into image1 and places it on the clipboard. checkwidth then
    ''' reads it back into image1 and runs the width prompt and paste.
    ''' </summary>
    Public Sub imageload()
        Try
            Dim dlg = New OpenFileDialog
            dlg.Filter = "all files|*.*"
            dlg.Title = "Select an image file, such as '.jpg' or other"
            If dlg.ShowDialog = DialogResult.OK Then
                image1.Load(dlg.FileName)
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(image1.Image)
                checkwidth()
            End If
        Catch ex As Exception
            MsgBox("Exception 'opentoolstripmenu()': " + ex.Message)
        End Try
    End Sub
    Private Sub mnuImageLoad_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles mnuImageLoad.Click
        imageload()
    End Sub
    ''' <summary>
    ''' Draws the source through a scale transform, so drawing it at its own size fills the new
    ''' bitmap exactly. For 800 to 672 pixels wide, scaleWidth is 0.84. The Integer divisions with
    ''' "/" give Double results.
    ''' </summary>
    Public Function ResizeBitmap(ByVal bitmapToResize As Bitmap, ByVal width As Integer, ByVal height As Integer)
        Dim bmp = New Bitmap(width, height)
        Dim graph = Graphics.FromImage(bmp)
        Dim scaleWidth = width / bitmapToResize.Width
        Dim scaleHeight = height / bitmapToResize.Height

        graph.ScaleTransform(scaleWidth, scaleHeight)
        graph.DrawImage(bitmapToResize, 0, 0, bitmapToResize.Width, bitmapToResize.Height)
        graph.Dispose()
        Return bmp
    End Function
    Private Sub mnulastimage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnulastimage.Click
        ' The clipboard is cleared even when image2 is empty, so after the message it holds
        ' nothing.
        My.Computer.Clipboard.Clear()
        If image2.Image IsNot Nothing Then
            My.Computer.Clipboard.SetImage(image2.Image)
        Else
            MsgBox("Sorry, nothing loaded this run time", MsgBoxStyle.Critical, "No Photo found")
        End If
    End Sub
    ''' <summary>
    ''' Shows image2 full screen as a help page and stores the form's Top, Left, Height and Width in
    ''' scloc(1) to scloc(4) for endhelp.
    ''' </summary>
    Public Sub starthelp()
        ' Bounds are saved only while no help page is showing. Opening a second page from a
        ' full-screen one therefore keeps the original bounds instead of the full-screen ones.
        If image1.Visible = False Then
            scloc(1) = Me.Top
            scloc(2) = Me.Left
            scloc(3) = Me.Height
            scloc(4) = Me.Width
        End If
        Me.Top = 0
        Me.Left = 0
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width
        ' image1 fills the working area below a 25-pixel band at the top of the form.
        image1.Top = 25
        image1.Left = 0
        image1.Width = Me.Width
        image1.Height = Me.Height - 25
        image1.Image = image2.Image
        ' Timer2 fires once; its Tick disables the timer, sets the image again and moves focus
        ' back to cmdplus.
        Timer2.Enabled = True
        image1.Visible = True
        ' cmdplus holds focus so its KeyPress handler receives Escape through photokey.
        cmdplus.Focus() 'for escape key
    End Sub
    ''' <summary>
    ''' Restores the bounds saved by starthelp and shrinks image1 back to a hidden 100 by 50 box at
    ''' the form's origin.
    ''' </summary>
    Public Sub endhelp()
        Me.Top = scloc(1)
        Me.Left = scloc(2)
        Me.Height = scloc(3)
        Me.Width = scloc(4)
        image1.Top = 0
        image1.Left = 0
        image1.Width = 100
        image1.Height = 50
        image1.Visible = False
    End Sub
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
        image1.Image = image2.Image
        cmdplus.Focus()
    End Sub
    Private Sub cmdplus_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles cmdplus.KeyPress
        ' The typed character's code is passed on, so Escape arrives as 27, the same value as
        ' Keys.Escape.
        photokey(Asc(e.KeyChar))
    End Sub
    Public Sub photokey(ByVal keyascii)
        ' The form sits at Top 0 only while help is full screen, so Escape closes help only
        ' in that state.
        If Me.Top = 0 Then
            If keyascii = Keys.Escape Then image1.Visible = False : endhelp()
        End If
    End Sub
    Private Sub image1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles image1.Click
        cmdplus.Focus()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox("This rtf Composer software program was completed by Alex Sample,who also has a software company called 'Sample Works' located" & vbLf & "online at: www.sampleworks.example", MsgBoxStyle.Information, "Program Generation")
    End Sub

    ''' <summary>
    ''' Each help menu item puts its page image in image2 and image1 before starthelp shows it.
    ''' image2 therefore also becomes the image that the last-image menu copies.
    ''' </summary>
    Private Sub mnuhelpgeneral_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuhelpgeneral.Click
        image2.Image = imghelp1.Image
        image1.Image = image2.Image
        starthelp()
    End Sub
    Private Sub HELPChangeFontTypeSizeStyleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HELPChangeFontTypeSizeStyleToolStripMenuItem.Click
        image2.Image = imghelp2.Image
        image1.Image = image2.Image
        starthelp()
    End Sub
    Private Sub mnuhelpclip_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuhelpclip.Click
        image2.Image = imghelp3.Image
        image1.Image = image2.Image
        starthelp()
    End Sub
    Private Sub HELPF7SpellCheckerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HELPF7SpellCheckerToolStripMenuItem.Click
        image2.Image = imghelp4.Image
        image1.Image = image2.Image
        starthelp()
    End Sub
    Private Sub mnuhelppictures_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuhelppictures.Click
        image2.Image = imghelp5.Image
        image1.Image = image2.Image
        starthelp()
    End Sub
    Private Sub mnuhelptips_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuhelptips.Click
        image2.Image = imghelp6.Image
        image1.Image = image2.Image
        starthelp()
    End Sub
    Private Sub HELPTroubleshootingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HELPTroubleshootingToolStripMenuItem.Click
        image2.Image = imghelp7.Image
        image1.Image = image2.Image
        starthelp()
    End Sub
    Private Sub HELPSomeAmericanEnglishGrammarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HELPSomeAmericanEnglishGrammarToolStripMenuItem.Click
        image2.Image = imghelp8.Image
        image1.Image = image2.Image
        starthelp()
    End Sub
    Private Sub mnuhelpreturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuhelpreturn.Click
        image1.Visible = False
        endhelp()
    End Sub
    Private Sub mnuBlack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBlack.Click
        ' Each color item sets the color of the selected text, or of text typed next at the caret
        ' when nothing is selected. The dark gray item uses DarkSlateGray.
        rtb.SelectionColor = Color.Black
    End Sub
    Private Sub mnuRed_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRed.Click
        rtb.SelectionColor = Color.Red
    End Sub
    Private Sub mnuGreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGreen.Click
        rtb.SelectionColor = Color.Green
    End Sub
    Private Sub mnuBlue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBlue.Click
        rtb.SelectionColor = Color.Blue
    End Sub
    Private Sub mnuWhite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWhite.Click
        rtb.SelectionColor = Color.White
    End Sub
    Private Sub mnuYellow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuYellow.Click
        rtb.SelectionColor = Color.Yellow
    End Sub
    Private Sub mnuMagenta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMagenta.Click
        rtb.SelectionColor = Color.Magenta
    End Sub
    Private Sub mnuAqua_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAqua.Click
        rtb.SelectionColor = Color.Aqua
    End Sub
    Private Sub mnudarkred_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudarkred.Click
        rtb.SelectionColor = Color.DarkRed
    End Sub
    Private Sub mnudarkgreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudarkgreen.Click
        rtb.SelectionColor = Color.DarkGreen
    End Sub
    Private Sub mnudarkblue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudarkblue.Click
        rtb.SelectionColor = Color.DarkBlue
    End Sub
    Private Sub mnubrown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnubrown.Click
        rtb.SelectionColor = Color.Brown
    End Sub
    Private Sub mnuskyblue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuskyblue.Click
        rtb.SelectionColor = Color.SkyBlue
    End Sub
    Private Sub mnugold_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnugold.Click
        rtb.SelectionColor = Color.Gold
    End Sub
    Private Sub mnupink_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnupink.Click
        rtb.SelectionColor = Color.Pink
    End Sub
    Private Sub mnugray_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnugray.Click
        rtb.SelectionColor = Color.Gray
    End Sub
    Private Sub mnudarkgray_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudarkgray.Click
        rtb.SelectionColor = Color.DarkSlateGray
    End Sub
    Private Sub mnudarkorange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudarkorange.Click
        rtb.SelectionColor = Color.DarkOrange
    End Sub
    Private Sub darkslateblue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles darkslateblue.Click
        rtb.SelectionColor = Color.DarkSlateBlue
    End Sub
    Private Sub darkorchid_Click(ByVal sender As Object, ByVal e As EventArgs) Handles darkorchid.Click
        rtb.SelectionColor = Color.DarkOrchid
    End Sub
    Private Sub darkseagreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles darkseagreen.Click
        rtb.SelectionColor = Color.DarkSeaGreen
    End Sub
    Private Sub mnudarkvilet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudarkviolet.Click
        rtb.SelectionColor = Color.DarkViolet
    End Sub
    Private Sub mnudeeppink_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudeeppink.Click
        rtb.SelectionColor = Color.DeepPink
    End Sub
    Private Sub mnudarkturquoise_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudarkturquoise.Click
        rtb.SelectionColor = Color.DarkTurquoise
    End Sub
    Private Sub mnudeepskyblue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnudeepskyblue.Click
        rtb.SelectionColor = Color.DeepSkyBlue
    End Sub
    ''' <summary>
    ''' Sets askchange to 1 and shows the progress box. The converters then set askchange to 0 to
    ''' run without asking, or keep it to ask on each case.
    ''' </summary>
    Public Sub askornot(ByVal n)
        askchange = 1
        progresstxton()
    End Sub
    Public Sub loadspell()
        dic.Clear()
        ' Fills dic from rows 0 to tramax - 1 of tram, with column 1 as key and column 2 as value.
        ' A tramax of 0 leaves dic empty.
        For i As Integer = 0 To tramax - 1
            dic.Add(tram(1, i), tram(2, i))
        Next i
    End Sub
    Public Sub loadbriteng()
        dic.Clear()
        ' Uses the same bram table as loadengbrit but in the opposite direction: column 2 is the
        ' key and column 1 the replacement.
        For i As Integer = 0 To bramax - 1
            dic.Add(bram(2, i), bram(1, i))
        Next i
    End Sub
    Public Sub loadengbrit()
        dic.Clear()
        For i As Integer = 0 To bramax - 1
            dic.Add(bram(1, i), bram(2, i))
        Next i
    End Sub
    Private Sub COnvertB2A_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ConvertB2A.Click
        britamerican()
    End Sub
    Public Sub britamerican()
        Dim mymsg As Integer
        loadbriteng()
        askornot(0)
        ' Yes keeps askchange at 1 for confirming each change, and No sets it to 0. Cancel also
        ' sets it to 0 and jumps to label 2, which only hides the progress box.
        If askchange = 2 Then askchange = 0 : GoTo 2
        mymsg = MsgBox("Ask on Each case = yes, Just run = No", MsgBoxStyle.YesNoCancel, "Run Careful or Fast")
        If mymsg = vbNo Then askchange = 0
        If mymsg = vbCancel Then askchange = 0 : GoTo 2
        checkspell(0)
        MsgBox("International Spelling Change Done!", MsgBoxStyle.Information, "International Spelling")
2:      txtprogress.Visible = False
    End Sub
    Private Sub ConvertA2B_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ConvertA2B.Click
        Dim mymsg As Integer
        ' Same flow as britamerican, with dic filled from bram column 1 to column 2.
        loadengbrit()
        askornot(1)
        If askchange = 2 Then askchange = 0 : GoTo 2
        mymsg = MsgBox("Ask on Each case = yes, Just run = No", MsgBoxStyle.YesNoCancel, "Run Careful or Fast")
        If mymsg = vbNo Then askchange = 0
        If mymsg = vbCancel Then askchange = 0 : GoTo 2
        checkspell(0)
        MsgBox("International Spelling Change Done!", MsgBoxStyle.Information, "International Spelling")
2:      txtprogress.Visible = False
    End Sub
    ''' <summary>
    ''' Returns 1 for empty or lowercase-initial words, 2 when the first letter is an ASCII capital
    ''' (A to Z) and the second is not lowercase, and 3 for a capital followed by a lowercase
    ''' letter. "paris" gives 1, "USA" gives 2 and "Paris" gives 3.
    ''' </summary>
    Public Function getcaps(ByVal s1)
        Dim numcap As Integer = 1 : Dim ch As Byte
        Dim l As Integer = Len(s1)
        If l Then
            If l = 1 Then
                If Asc(s1) > 64 And Asc(s1) < 91 Then numcap = 2
            Else
                ch = Asc(Mid(s1, 1, 1))
                If ch > 64 And ch < 91 Then
                    numcap = 2
                    ch = Asc(Mid(s1, 2, 1))
                    If ch > 96 And ch < 123 Then numcap = 3
                End If
            End If
        End If
        Return numcap
    End Function
    ''' <summary>
    ''' Reapplies a getcaps code m to the replacement word S2 in place. 1 leaves it alone, 2 passes
    ''' it through capletters, and 3 uppercases only the first character, so "colour" becomes
    ''' "Colour".
    ''' </summary>
    Public Sub givecaps(ByVal m, ByRef S2)
        Dim temp As String
        Dim l As Integer = Len(S2)
        If l Then
            If m = 1 Then
            ElseIf m = 2 Then
                S2 = capletters(S2)
            ElseIf m = 3 Then
                temp = Mid(S2, 1, 1)
                temp = temp.ToUpper
                l = Len(S2)
                If l > 1 Then S2 = temp & Mid(S2, 2, l - 1) Else S2 = temp
            End If
        End If
    End Sub
    Public Sub progresstxton()
        txtprogress.Top = 51
        ' Centers the progress box horizontally 51 pixels from the top. A form 800 wide with a box
        ' 200 wide gives Left 300.
        txtprogress.Left = (Me.Width - txtprogress.Width) / 2
        txtprogress.Visible = True
    End Sub
    Private Sub ConvertSpell_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ConvertSpell.Click
        fixspell()
    End Sub
    Public Sub fixspell()
        loadspell()
        askornot(1)
        ' checkspell(1) runs with askchange at 1. If askchange is 2 afterwards, the spacing pass
        ' is skipped and only the done message is shown.
        If askchange = 2 Then askchange = 0 : GoTo 2
        checkspell(1)
        If askchange = 2 Then GoTo 2
        ' The 2 spaces menu check chooses between spaces(2) and spaces(1).
        If mnu2spaces.Checked Then spaces(2) Else spaces(1)
2:      MsgBox("Fix Some Spelling Errors Done!", MsgBoxStyle.Information, "International Spelling")
    End Sub
    Private Sub MakeNewPasteToolStripMenuItem_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles MakeNewPasteToolStripMenuItem.Click
        makenewpaste()
    End Sub
    ''' <summary>
    ''' Runs makenew first, then pastes into rtb the same way as the rtb branch of mnupaste, without
    ''' checking for raw RTF text. An image goes through checkwidth, and text is pasted as plain
    ''' text and given the saved format.
    ''' </summary>
    Public Sub makenewpaste()
        Dim st As Long, en As Long, myformat As DataFormats.Format
        makenew()
        getformat()
        If My.Computer.Clipboard.ContainsImage Then checkwidth() : giveformat() : Exit Sub
        st = rtb.SelectionStart
        myformat = DataFormats.GetFormat(DataFormats.Text)
        rtb.Paste(myformat)
        en = rtb.SelectionStart
        rtb.SelectionStart = st
        rtb.SelectionLength = en - st
        giveformat()
        rtb.SelectionStart = en
        rtb.SelectionLength = 0
    End Sub
End Class
