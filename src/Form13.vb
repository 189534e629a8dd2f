Imports System.Drawing.Printing
Imports System.IO


Public Class Form13
    ''' <summary>
    ''' Returns Nothing on failure and puts the exception message in ErrInfo. ErrInfo is left
    ''' untouched on success.
    ''' </summary>
    Public Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String

        Dim strContents As String
        Dim objReader As StreamReader

        Try

            objReader = New StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents

        Catch Ex As Exception

            ErrInfo = Ex.Message

        End Try


    End Function
    ''' <summary>
    ''' Overwrites FullPath. Since ErrInfo is passed ByVal, the caller learns of a failure only
    ''' through the returned Boolean.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByVal ErrInfo As String = "") As Boolean


        Dim bAns As Boolean = False

        Dim objWriter As StreamWriter


        Try

            objWriter = New StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True

        Catch Ex As Exception

            ErrInfo = Ex.Message

        End Try

        Return bAns


    End Function

    Public Sub Form13_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        WindowState = FormWindowState.Maximized

        Dim Contents As String = ""
        Dim Contents1 As String = ""
        Dim ErrMsg As String = ""
        Dim strFile As String
        Dim n As Integer = 0
        Dim m As Integer = 0
        Dim TempLine As String = ""
        Dim TempChar1 As String = ""

        ListBox1.Items.Clear()
        Dim NextInvNo As String
        Dim LastInvNo As Integer = 0
        Dim InvDate As String = ""
        Dim tempLine2 As String = ""


        ' ErrMsg must start empty, because GetFileContents only writes it on failure and success
        ' is judged by it staying blank.
        NextInvNo = GetFileContents(My.Settings.newdirect & "NextInvoiceNo.txt", ErrMsg) 'contains next available invoice no.

        If ErrMsg = "" Then

            ' The file holds the next free number, so the last invoice is one less. For example, a
            ' file holding 57 gives 56.
            If Integer.TryParse(NextInvNo, LastInvNo) Then LastInvNo = LastInvNo - 1
        Else

            MsgBox("Error reading NextInvoiceNo.txt")

        End If

        '  LastInvNo is now the number of the last invoice allocated

        ' Walks back from the last invoice number, newest first, over at most 200 files. If
        ' NextInvoiceNo.txt could not be read or parsed, LastInvNo stays 0 and the walk starts at 0.
        For n = LastInvNo To LastInvNo - 199 Step -1

            strFile = My.Settings.newdirect & n.ToString & "Invoice.txt"  'concatenate path with 'Invoice.txt' in order to calculate the file name

            'strFile contains filename of next invoice file to open so open it and read contents
            'Contents1 receives any error message from reading this file
            Contents = GetFileContents(strFile, Contents1)
            If Contents1 = "" Then
                'no error when attempting to open file
            Else

                ' The list ends at the first missing or unreadable invoice file, so a gap in the
                ' numbering hides every older invoice.
                Exit For 'exits the moment the error message is not blank
            End If
            If Contents1 = "" Then

                ' got text on all lines of file so now must get info from one field to the next

                'To get info out of Contents, start with the date of the invoice no and get that first.
                m = Contents.IndexOf("#") 'this is position of 1st # in this case. (n.b. first char is 0).

                ' IndexOf is zero-based but Mid is one-based, so +2 lands on the character after
                ' the #. For example, a # at index 3 gives m = 5, and the 5th character follows
                ' it.
                m = m + 2 'sets to position of 1st char to be pulled

                'TempLine will be the string intended to be broken down into the different fields

                TempLine = Mid(Contents, m)
              
                ' The field after the first # is taken as a fixed 10-character date.
                InvDate = Mid(Contents, m, 10) 'we have the date (well string anyway) so save it

                ' Skips the 10 date characters plus the # after them.
                m = m + 11

                TempLine = Mid(Contents, m) 'temp line now contains everything after the date '488.66#Flow Ctrls#MD#VA...'

                m = TempLine.IndexOf("#")
                'm is now the count of characters before the first occurence of #

                ' m counts the characters before the #, so m + 2 is the first character after it.
                TempLine = Mid(TempLine, m + 2) 'temp line now contains everything after the cost 'Flow Ctrls#MD#VAT#...'

                'Put m equal to position of next occurence of #, and truncate the field before it

                m = TempLine.IndexOf("#")
                TempLine = Mid(TempLine, m + 2)

                ' Skips three more fields, and the first pass of the loop below skips a fourth.
                m = TempLine.IndexOf("#")
                TempLine = Mid(TempLine, m + 2)

                m = TempLine.IndexOf("#")
                TempLine = Mid(TempLine, m + 2)

                m = TempLine.IndexOf("#")
                TempLine = Mid(TempLine, m + 2)

                m = TempLine.IndexOf("#")

                ' Steps field by field until the remainder starts with the "#*#" end marker.
                ' TempChar1 is left holding the last field before the marker. The loop stops after
                ' 5000 passes at most.
                For p As Integer = 1 To 5000

                    TempLine = Mid(TempLine, m + 2) 'TempLine now contains remainder of string following the last field
                    If Mid(TempLine, 1, 3) = "#*#" Then Exit For
                    m = TempLine.IndexOf("#")
                    tempLine2 = Mid(TempLine, 1, m)   'templine2 now contains the descriptor (stock code or line descriptor or stock brand etc).

                    TempChar1 = tempLine2 'stores that in Line desc

                Next

                ' Row layout is number, date, then that last field.
                ListBox1.Items.Add(n.ToString & "  " & InvDate & "  " & TempChar1) ' add to listbox
            End If
        Next n

    End Sub

    ' print button.  prints the list of invoices shown in the listbox
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim strText As String = "" 'a string variable to be sent to TextPrint

        strText = "Invoice Report (Of Last Invoices Created up to max 200)" & Environment.NewLine
        strText = strText & "===========================================" & Environment.NewLine

        For w As Integer = 0 To ListBox1.Items.Count - 1 'now need to loop through listbox, from 0th item to last one

            strText = strText & ListBox1.Items(w) & Environment.NewLine

        Next

        Dim OPrint As TextPrint 'declares OPrint as new textprint file
        OPrint = New TextPrint(strText) 'sends string strtext to textprint for printing

        OPrint.Font = New Font("Arial Narrow", 8.25)
        OPrint.Print()

        ' The form closes once the print job has been sent.
        Me.Close()

    End Sub

    Public Class TextPrint 'holds all the information about the print job. Inherits from print document
        Inherits PrintDocument

        Private fntPrintFont As Font
        Private strText As String

        Public Sub New(ByVal Text As String) 'new text print routine

            strText = Text 'passes text value to class variable strText

        End Sub
        Public Property Text() As String 'passes text to class variable
            Get
                Text = strText
            End Get
            Set(value As String)
                strText = value
            End Set
        End Property

        Protected Overrides Sub OnBeginPrint(ev As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(ev)

            ' Used only when the caller has not set Font before printing.
            If (fntPrintFont Is Nothing) Then fntPrintFont = New Font("Arial Narrow", 8.25)
            'sets up default printer font

        End Sub

        Public Property Font() As Font 'sets a class variable to represent the current printer font
            Get
                Font = fntPrintFont
            End Get
            Set(value As Font)
                fntPrintFont = value
            End Set
        End Property

        ''' <summary>
        ''' Character offset into strText reached so far. It is kept between OnPrintPage calls so
        ''' each page continues where the last one stopped.
        ''' </summary>
        Private CharPos As Integer

        Protected Overrides Sub OnPrintPage(ev As PrintPageEventArgs) 'performs the print
            MyBase.OnPrintPage(ev)

            Dim PageHeight As Integer
            Dim PageWidth As Integer
            Dim xPos As Integer
            Dim yPos As Integer

            With DefaultPageSettings
                PageHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom
                PageWidth = .PaperSize.Width - .Margins.Left - .Margins.Right
                xPos = .Margins.Left
                yPos = .Margins.Top
            End With

            If (DefaultPageSettings.Landscape) Then 'in landscape swap height and width
                Dim intTemp As Integer
                intTemp = PageHeight
                PageHeight = PageWidth
                PageWidth = intTemp
            End If

            Dim nLinesPerPage As Integer = PageHeight / Font.Height
            Dim rColumn As New RectangleF(xPos, yPos, PageWidth, PageHeight) 'area of the page the text is drawn in
            Dim aStringFormat As New StringFormat(StringFormatFlags.LineLimit) 'only whole lines are laid out, partial lines at the bottom of the area are suppressed

            Dim LinesFilled As Integer 'needed after measuring but not used
            Dim CharsFitted As Integer
            ' With LineLimit, CharsFitted is the number of characters that fit whole lines on
            ' this page, and it is used to advance CharPos. CharPos counts the characters already
            ' printed, so the page starts at 1-based position CharPos + 1.
            ev.Graphics.MeasureString(Mid(strText, CharPos + 1), Font, New SizeF(PageWidth, PageHeight), aStringFormat, CharsFitted, LinesFilled)

            'draws string to be printed to printer. each time it is called CharPos moves further into strText

            ev.Graphics.DrawString(Mid(strText, CharPos + 1), Font, Brushes.Black, rColumn, aStringFormat)
            'graphics takes the text, font, brush, area and formatting


            CharPos += CharsFitted

            If (CharPos < strText.Length) Then
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
                ' Resets the offset so printing the same document again starts at the beginning.
                CharPos = 0

            End If

        End Sub

        ''' <summary>
        ''' Mid rejects a start of 0, so the first page (CharPos = 0) reads from position 1.
        ''' </summary>
        Function UpgradeZeros(Input As Integer) As Integer
            If Input = 0 Then

                Return 1
            Else
                Return Input
            End If

        End Function
    End Class

End Class
