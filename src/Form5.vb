' This form lets the user set a new order quantity against each stock line in ListBox1, then
' writes those lines as '#'-separated records to ReplenOrder.txt and can print a dated summary.
' TextBox1_TextChanged keeps the entry to digits. Button1_Click tags the selected line with the
' quantity. Button2_Click requires every line to be tagged, then either overwrites the file or
' appends to it, depending on GlobalVariables.morestock. The nested TextPrint class prints that
' summary across as many pages as it needs by keeping its position in the text between PrintPage
' calls.
Imports System.Drawing.Printing
Public Class Form5
    ''' <summary>
    ''' Reads the whole file in one call; on an exception the message goes into ErrInfo, so callers
    ''' judge success by whether ErrInfo is still empty, as Button2_Click does.
    ''' </summary>
    Public Function GetFileContents(ByVal FullPath As String,
               Optional ByRef ErrInfo As String = "") As String


        Dim strContents As String
        Dim objReader As System.IO.StreamReader 'FullPath 
        Try

            objReader = New System.IO.StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try

    End Function

    ''' <summary>
    ''' The StreamWriter opened on a path replaces any existing file, so appending is done by the
    ''' caller passing the old contents plus the new ones; True comes back only when the write and
    ''' close both finish.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String,
       ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As System.IO.StreamWriter
        Try
            objWriter = New System.IO.StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message

        End Try
        Return bAns
    End Function

    Public Sub Form5_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Tags the selected line with the typed quantity, up to six characters after trimming;
    ''' TryParse drops leading zeros, so "007" is stored as 7, and a value that fails to parse
    ''' leaves an empty number in the tag.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim tmpstring As String
        Dim posn As Integer
        Dim newordnum As String = ""
        Dim ordnum As Integer
        Dim tempvar As Integer
        Dim myline As Integer = -1

        'if item selected in listbox1
        If TextBox1.Text <> "" And (Me.ListBox1.SelectedIndex > -1) Then

            'Then do the first check to hold user to 6 digits for numbers
            TextBox1.Text = TextBox1.Text.Trim

            ' and do the first check
            If TextBox1.Text.Length < 7 Then
                'OK then
                'Create ordnum number and check if only length of 6 or less has been input
                If Me.ListBox1.SelectedIndex > -1 Then
                    ' Both this index and the Remove below go by the item's value, so with
                    ' duplicate lines they act on the same first matching entry and the tagged
                    ' line goes back into the slot it came from.
                    tempvar = ListBox1.Items.IndexOf(ListBox1.SelectedItem)
                    posn = ListBox1.SelectedIndex
                    tmpstring = Me.ListBox1.SelectedItem
                    If Int32.TryParse(TextBox1.Text, ordnum) Then
                        newordnum = ordnum.ToString
                        newordnum = newordnum.Trim
                    End If
                    ' An existing tag is cut off first, keeping the characters before "**New
                    ' Order=", so retagging replaces the quantity instead of adding a second tag.
                    myline = tmpstring.IndexOf("**New Order=")
                    If myline > -1 Then
                        tmpstring = Mid(tmpstring, 1, myline)
                    End If
                    Me.ListBox1.Items.Remove(ListBox1.SelectedItem)
                    ' For example, "Item 3: Bolt" with 12 entered becomes "Item 3: Bolt **New
                    ' Order=12** ".
                    Me.ListBox1.Items.Insert(tempvar, (tmpstring & " **New Order=" & newordnum & "** "))
                End If
            Else
                MsgBox("Too many chars entered. Max 6 characters")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Strips every character other than digits and CR/LF; setting Text raises this event again,
    ''' but that pass finds nothing to strip, so it stops there.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim txt As String = Me.TextBox1.Text
        Dim tmpString As String
        Dim position As Integer = Me.TextBox1.SelectionStart
        Dim tempminus As Integer

        Dim allowedChars As String = "1234567890" & vbCrLf

        ' The characters are read from TextBox1.Text, which does not change inside the loop, while
        ' the removals build up in txt; Replace removes every copy of a bad character at once.
        For i As Integer = 0 To TextBox1.Text.Length - 1
            tmpString = TextBox1.Text.Substring(i, 1)

            If allowedChars.Contains(tmpString) = False Then
                txt = txt.Replace(tmpString, String.Empty)
                tempminus = 1
            End If
        Next
        Me.TextBox1.Text = txt
        ' tempminus is 1 however many characters were removed, so the caret steps back one place;
        ' for example, typing "a" into "12" at the end gives "12" with the caret at 2.
        Me.TextBox1.Select(position - tempminus, 0)
    End Sub
    ''' <summary>
    ''' Walks every line and stops at the first one without a tag, leaving foundone False so that
    ''' nothing is saved or printed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim myline As Integer = -1
        Dim foundone As Boolean = False
        Dim tmpstring As String = ""
        Dim ordertext As String = ""
        Dim filesavestatus = ""
        Dim errinfo = ""
        Dim printquestion As String
        Dim datelist As Date = Today
        Dim printtext = datelist.ToString("d") & " REPLENISH STOCK ORDER NEW ITEMS" & Environment.NewLine & "===========================================" & Environment.NewLine
        Dim idx As Integer = 0

        For idx = 0 To (Me.ListBox1.Items.Count - 1)
            myline = ListBox1.Items.Item(idx).IndexOf("**New Order=")
            If myline > 0 Then
                ' The printed summary shows each tagged line without its first seven characters.
                printtext = printtext & Mid(ListBox1.Items.Item(idx), 8) & Environment.NewLine

                tmpstring = ListBox1.Items.Item(idx)
                ' These replacements turn the tag and the cost label into '#' field separators; a
                ' line ending " **New Order=12** " comes out ending "#12#", and then "N#", today's
                ' short date and "#" are added after it.
                tmpstring = tmpstring.Replace("-:-", "#")
                tmpstring = tmpstring.Replace(" **New Order=", "#")
                tmpstring = tmpstring.Replace("** ", "#")
                tmpstring = tmpstring.Replace("Replenish cost:-", "#")
                tmpstring = Mid(tmpstring, 8) ' start at 8th character cut out Item 1:
                tmpstring = tmpstring.Replace("  No stock code", "")
                tmpstring = tmpstring.Replace("   ", "")
                'Single space left now
                tmpstring = tmpstring.Replace(" #", "#")
                ' Replace does not rescan its own output, so the call is made twice to remove up
                ' to two spaces before a '#'; the same holds for the pair after it.
                tmpstring = tmpstring.Replace(" #", "#")
                tmpstring = tmpstring.Replace("# ", "#")
                tmpstring = tmpstring.Replace("# ", "#")
                tmpstring = tmpstring.Trim
                ' Each record starts with '¦', so the saved text is a run of '¦'-led records with
                ' no line breaks.
                ordertext = ordertext & "¦" & tmpstring & "N#" & datelist.ToString("d") & "#"

                foundone = True
            Else
                MsgBox("Item " & (idx + 1) & " number of new stock not set")
                foundone = False
                Exit For
            End If
        Next


        ' The path is the setting joined directly to the file name, so My.Settings.newdirect has
        ' to end with a path separator.
        If foundone = True And GlobalVariables.morestock = False Then
            'File Save code
            filesavestatus = SaveTextToFile(ordertext, My.Settings.newdirect & "ReplenOrder.txt", errinfo)
            ' On a failed save the form stays open with its numbers, so the user can try again.
            If errinfo <> "" Then
                MsgBox("Error saving replenish stock order file 'ReplenOrder.txt'")
                Exit Sub
            End If
            printquestion = MsgBox("Replenish stock order created - Please contact your suppliers with it - Printout this order?", vbYesNo)
            If printquestion = vbYes Then
                Dim p As New TextPrint(printtext)
                p.Font = New Font("Arial Narrow", 8.25F)
                p.Print()
            End If
            Me.Close()
        End If

        If foundone = True And GlobalVariables.morestock = True Then
            Dim loadrepfilecontents As String = ""
            Dim reporder As String = GetFileContents(My.Settings.newdirect & "ReplenOrder.txt", loadrepfilecontents)

            ' The append happens only when the read raised no error and the existing file has some
            ' content; otherwise the user gets the read error message.
            If loadrepfilecontents = "" And reporder <> "" Then
                filesavestatus = SaveTextToFile(reporder & ordertext, My.Settings.newdirect & "ReplenOrder.txt", errinfo)
                If errinfo <> "" Then
                    MsgBox("Error saving replenish stock order file 'ReplenOrder.txt'")
                    Exit Sub
                End If
                printquestion = MsgBox("Additions to replenish stock order complete with todays date - Please contact your suppliers with it - Printout addition(s)?", vbYesNo)
                If printquestion = vbYes Then
                    Dim p As New TextPrint(printtext)
                    p.Font = New Font("Arial Narrow", 8.25F)
                    p.Print()
                End If
                Me.Close()
            Else
                MsgBox("Error reading existing replenish file or file is empty")
            End If
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' A PrintDocument that prints one string; Print raises BeginPrint once, then PrintPage again
    ''' for each page while HasMorePages is True.
    ''' </summary>
    Public Class TextPrint : Inherits PrintDocument
        Dim fntPrintFont As Font
        Dim strText As String

        Public Sub New(ByVal Text As String)
            strText = Text
        End Sub

        Public Property Text() As String
            Get
                Return strText
            End Get
            Set(ByVal Value As String)
                strText = Value
            End Set
        End Property
        Protected Overrides Sub OnBeginPrint(ByVal ev As PrintEventArgs)
            MyBase.OnBeginPrint(ev)
            ' A font set through the Font property before Print is kept; Arial Narrow 8.25 is only
            ' the fallback.
            If fntPrintFont Is Nothing Then
                fntPrintFont = New Font("Arial Narrow", 8.25F)
            End If
        End Sub
        Public Property Font() As Font
            Get
                Return fntPrintFont
            End Get
            Set(ByVal Value As Font)
                fntPrintFont = Value
            End Set
        End Property

        ''' <summary>
        ''' Character offset into strText already printed on earlier pages of the current print job.
        ''' </summary>
        Dim intLastCharacter As Integer  'Save your progress between pages
        Protected Overrides Sub OnPrintPage(ByVal ev As PrintPageEventArgs)
            MyBase.OnPrintPage(ev)
            Dim intPageHeight As Integer
            Dim intPageWidth As Integer
            Dim intLeft As Integer
            Dim intTop As Integer
            With DefaultPageSettings
                'Total number of vertical pixels on the /.Printable/ part of the page
                intPageHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                intPageWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                'Take into account the page margins ( if any )
                intLeft = .Margins.Left
                intTop = .Margins.Top
            End With
            'If the paper is set to landscape then swap the pageheight and pagewidth.
            If DefaultPageSettings.Landscape Then
                Dim intTemp As Integer = intPageHeight
                intPageHeight = intPageWidth
                intPageWidth = intTemp
            End If
            'Calculate the number of lines per page.
            Dim intLinesPerPage As Integer = CInt(intPageHeight / Font.Height)
            'Define the area to draw the text within
            Dim intRectangle As New RectangleF(intLeft, intTop, intPageWidth, intPageHeight)
            'MeasureString will check to see how many characters will fit in the given rectangle
            'when the method returns, intLinesFilled will contain the number of
            'whole lines that the text uses
            Dim intLinesFilled As Integer
            Dim intCharsFitted As Integer
            'Print as much as we can
            'There are more constructors for StringFormat that will allow you to 
            'right to left read/write for example
            Dim myStringFormat As StringFormat = New StringFormat(StringFormatFlags.LineLimit)
            ' Mid is 1-based, so the page starts one past the characters already printed.
            ev.Graphics.MeasureString(Mid(strText, intLastCharacter + 1), Font,
                New SizeF(intPageWidth, intPageHeight),
                myStringFormat, intCharsFitted, intLinesFilled)
            ev.Graphics.DrawString(Mid(strText, intLastCharacter + 1), Font,
                Brushes.Black, intRectangle, myStringFormat)
            'Check to see if there is more text to print
            intLastCharacter += intCharsFitted
            ' For example, with 5000 characters of text and 3000 fitting on the first page, the
            ' offset becomes 3000, a second page is requested, and that page starts at character
            ' 3001.
            If intLastCharacter < strText.Length Then
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
                ' The offset goes back to zero so the same object can print the whole text again.
                intLastCharacter = 0
            End If
        End Sub
        ''' <summary>
        ''' Returns 1 for 0 and any other value unchanged, so 0 gives 1 and 5 gives 5.
        ''' </summary>
        Function UpgradeZeros(ByVal Input As Integer) As Integer
            Return If(Input = 0, 1, Input)
        End Function
    End Class
End Class
