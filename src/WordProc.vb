Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WordProc
    Inherits System.Windows.Forms.Form

    'declare these here to make them usable by many subs.
    Public startme As Integer
    ''' <summary>
    ''' Every String field here starts as Nothing. The = operator treats Nothing like "", but
    ''' calling a member such as Length or Substring on it throws NullReferenceException.
    ''' </summary>
    Public rpfile As String 'filepath to FileName 12/11/2015
    Public fname As String 'file name and path  12/11/2015
    Public fpath As String 'file path of rpfilename 12/11/2015
    Public fnameonly As String 'filename only, no path and extension  12/11/2015
    Public fext As String 'filename .ext stuff  12/11/2015
    Public stack1 As String 'for doing the style stack  12/11/2015
    Public stack2 As String 'stacks one and two are for storing the current font attributes before we open a file so we can restore them if user hits cancel  12/11/2015
    Public stack3 As String 'to turn on and off stoppiing on the unknown rtf control word  12/11/2015
    Public linenum As Integer 'for holding which line we are on
    ''' <summary>
    ''' Each of the four has its own As Byte and so holds only 0 to 255. Assigning a negative number
    ''' or anything above 255 throws OverflowException.
    ''' </summary>
    Public statbold As Byte, statitalics As Byte, statunderline As Byte, statstrikethru As Byte
    Public statfont As String
    ''' <summary>
    ''' A Long holds whole numbers only. Storing a Single font size such as 10.5 rounds it to 10,
    ''' because VB rounds halves to the even neighbour, and 11.5 becomes 12.
    ''' </summary>
    Public statsize As Long
    Public statcolor As String
    Public fstyle As String
    Public nstyle As Integer
    ''' <summary>
    ''' In VB.NET one As clause covers every name before it, so wfind and wreplace are both String.
    ''' </summary>
    Public wfind, wreplace As String 'to hold the find and replace contents
    ''' <summary>
    ''' All three are Long, which is 64-bit. RichTextBox positions such as SelectionStart and
    ''' TextLength are Integer, so a stored value above 2,147,483,647 throws OverflowException when
    ''' assigned back.
    ''' </summary>
    Public xpoint, xpoint2, xpoint0 As Long 'for using positions in text box, so tha we can set our formats, and recognize the existing format
    Public flaghalt As String
    Public smain, smain2, smain3 As String
    Public lmain, lmain2 As Long
    Public bramax, tramax As Long
    'these should make the fonts stick.
    Public SelectedFont As Font
    ''' <summary>
    ''' Color is a structure, so before assignment this holds Color.Empty. That value has alpha 0
    ''' and reports IsEmpty as True; it is not Color.Black.
    ''' </summary>
    Public selectedcolor As Color
    Public StringToPrint As String
    Public checkprint As Long 'to see if we have to print from beginning
    Public pstring As String ' total string to print
    Public pstart As Long
    Public ligand As String
    Public askchange As Byte 'to see if any change was made to the file  12/11/2015
    Public errm As String 'to come back from input box.
    Public startupname As String
    ''' <summary>
    ''' As with xpoint, the trailing As Long makes all four of these Long.
    ''' </summary>
    Public sctop, scleft, scwide, schigh As Long
    Public findcase As Integer
    Public startrtf As Long
    Public starttext As Long

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private components As System.ComponentModel.IContainer

End Class
