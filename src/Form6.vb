Imports System.IO
Public Class Form6
    ''' <summary>
    ''' A PrintDocument that prints one string over as many pages as needed, each page resuming
    ''' where the last one stopped.
    ''' </summary>
    Public Class TextPrint
        Inherits System.Drawing.Printing.PrintDocument

        Private fntPrintFont As Font
        Private strText As String

        'We need to set the text to print once.
        Public Sub New(ByVal Text As String)
            MyBase.New()

            strText = Text
        End Sub

        'Allow for change (reprint) of the text if needed.
        Public Property Text() As String
            Get
                Return strText
            End Get

            Set(ByVal value As String)
                strText = value
            End Set
        End Property

        'Create font we need for printing.
        Protected Overrides Sub OnBeginPrint(ByVal ev As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(ev)
            ' Sets the default font only when none was assigned through Font before printing.
            If fntPrintFont Is Nothing Then
                fntPrintFont = New Font("Arial Narrow", 8.25)
            End If
        End Sub
        'Set this font to whatever font you want.  This object (System.Drawing.Font) is used to print text.
        Public Property Font() As Font
            Get
                Return fntPrintFont
            End Get
            Set(ByVal Value As Font)
                fntPrintFont = Value
            End Set
        End Property

        'This will handle the printing.
        Protected Overrides Sub OnPrintPage(ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(ev)

            'Declare variables we will need to print the text to the page.
            Dim intPrintableHeight As Integer
            Dim intPrintableWidth As Integer
            Dim intLeftMargin As Integer
            Dim intTopMargin As Integer
            Dim rectPrintableArea As RectangleF
            Dim objFormat As StringFormat
            Dim intLinesFilled As Integer
            Dim intCharsFilled As Integer
            Dim intLinesPerPage As Integer

            ' A Static local in an instance method keeps one value per TextPrint object across
            ' calls. It holds the 0-based position reached in strText between pages.
            Static intCurrentChar As Integer

            ' Paper size and margins are in hundredths of an inch, the unit the printer Graphics
            ' uses by default. For example, 850 × 1100 paper with margins of 100 leaves 650 × 900.
            With DefaultPageSettings

                'These settings are the properties associated with the default page settings.

                'For the height that we have set page as, get the total height minus the margins.
                'To get an idea of what we are doing here look at the page component of a word document.
                'You set the margins but below them you have writable area.  That is what we are calculating.

                intPrintableHeight = .PaperSize.Height - _
                                     .Margins.Top - _
                                     .Margins.Bottom


                'Repeat for width.
                intPrintableWidth = .PaperSize.Width - _
                                    .Margins.Left - _
                                    .Margins.Right

                'Now we want to know where to start printing.  Since the (0,0) point is the top, left corner,
                'assuming that we want to print with no margins on the paper, we need to start where (0,0) is.
                'However, we do not want to print on the margins.  What we want to do for the left margin is 
                'start where the default page settings left margin is.

                intLeftMargin = .Margins.Left

                intTopMargin = .Margins.Top
            End With

            ' PaperSize is given in portrait, so width and height are swapped for landscape.
            If DefaultPageSettings.Landscape Then
                Dim intTemp As Integer
                intTemp = intPrintableWidth
                intPrintableWidth = intPrintableHeight
                intPrintableHeight = intTemp
            End If

            'Get the number of lines that can fit on a page.
            intLinesPerPage = intPrintableHeight / Font.Height
            'Creating the rectanglef area that we want the text to reside in.  We will create this
            'to reside in the printable area by setting the appropriate properties.
            rectPrintableArea = New RectangleF(intLeftMargin, intTopMargin, intPrintableWidth, intPrintableHeight)

            'create a stringformat object to determine the format the text will take.
            objFormat = New StringFormat(StringFormatFlags.LineLimit)
            ' Get device content for measuring characters that fit in area.
            ev.Graphics.MeasureString(Mid(strText, intCurrentChar + 1), _
                                     Font, _
                                     New System.Drawing.SizeF(intPrintableWidth, intPrintableHeight), _
                                     objFormat, _
                                     intCharsFilled, _
                                     intLinesFilled)
            'print the lines we can fit.
            ev.Graphics.DrawString(Mid(strText, intCurrentChar + 1), _
                                     Font, _
                                     Brushes.Black, _
                                     rectPrintableArea, _
                                     objFormat)
            ' With LineLimit, MeasureString counts only characters on whole lines that fit, so
            ' this sum is where the next page starts. Mid is 1-based, hence the +1 above.
            intCurrentChar += intCharsFilled

            If intCurrentChar < strText.Length Then
                ' See if we have more text to print.  If so, print another page.
                ev.HasMorePages = True
            Else
                ' Otherwise, we are done.
                ev.HasMorePages = False
                ' Reset so a second Print of the same object starts from the top.
                intCurrentChar = 0
            End If

        End Sub

        Public Function UpgradeZeros(ByVal Input As Integer) As Integer
            If Input = 0 Then
                Return 1
            Else
                Return Input
            End If
        End Function

    End Class

    ''' <summary>
    ''' Returns the whole file as text. On failure it returns Nothing and puts the exception message
    ''' into ErrInfo. ErrInfo is ByRef and never cleared on success, so a caller reusing one
    ''' variable keeps an earlier error.
    ''' </summary>
    Function GetFileContents(ByVal FullPath As String, _
                       Optional ByRef ErrInfo As String = "") As String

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
    ''' Replaces the whole file with strData. On failure it returns False and puts the message
    ''' into ErrInfo. Reader and writer both default to UTF-8, so the non-ASCII "¦" separator
    ''' survives a round trip.
    ''' </summary>
    Function SaveTextToFile(ByVal strData As String, _
                          ByVal FullPath As String, _
                          Optional ByRef ErrInfo As String = "") As Boolean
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
    Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim result2 As String = ""
        Dim ErrorBuilder2 As String = ""
        WindowState = FormWindowState.Maximized
        result2 = GetFileContents(My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder2)
        ' An empty order file counts as no order, since a completed order is archived by writing
        ' "" to it.
        If ErrorBuilder2 = "" And Not result2 = "" Then

            poplist_replen()
        Else
            MsgBox("No active order exists please create a new stock order using option '6' off main menu")
            Me.Close()
        End If
    End Sub
    Sub poplist_replen()
        ListBox1.Items.Clear()
        Dim line As String
        Dim result2 As String = ""
        Dim ErrorBuilder2 As String = ""
        result2 = GetFileContents(My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder2)
        Dim a As String
        Dim b As String

        If ErrorBuilder2 = "" Then
            ' There is one record per "¦", so every record must begin with that character. This
            ' count drives the loop below and is stored in settings.
            My.Settings.numberreplenitems = result2.Where(Function(c As Char) c = "¦"c).Count()
            My.Settings.Save()
            Dim orderlength As Integer
            Dim count1 As Integer
            Dim count2 As Integer
            a = ""
            b = ""
            Dim stock As String = ""
            Dim costtxt As String = ""
            Dim numberorderedcost As Decimal = 0
            Dim numberorderedtxt As String = ""
            Dim numberordered2 As Integer = 0
            Dim descdisplay As String = "Full Replenish Order Details and Total Cost" + Environment.NewLine
            Dim total1 As Decimal = 0
            Dim total As Decimal = 0
            a = result2
            For voutcount = 1 To My.Settings.numberreplenitems
                'strip beginning of open order
                orderlength = a.IndexOf("¦")
                ' IndexOf is 0-based and Mid is 1-based, so index + 2 is the position just after
                ' the "¦".
                If orderlength = 0 Then
                    orderlength = 2
                Else
                    orderlength = orderlength + 2
                End If


                a = Mid(a, orderlength)

                ' Extract Cate and stock code part of variable stock 
                orderlength = 1
                count1 = a.IndexOf("#")
                ' The text before the first '#' is the first field. It is shown as "No stock code"
                ' when blank.
                stock = Mid(a, orderlength, (count1 - orderlength + 1))
                If stock.Length = 0 Or stock = " " Or stock = "" Or stock = "  " Then
                    stock = "No stock code   "
                End If
                b = stock
                ' Extract  stock exc cost and desciption 
                orderlength = count1 + 2


                ' Each block from here steps past one '#' (count1 + 2 as a 1-based start) and
                ' reads up to the next '#'. Fields come in this order: first field, the key shown
                ' after "-:-", cost, number ordered, received flag, date.
                stock = Mid(a, orderlength)
                a = stock
                count1 = stock.IndexOf("#")

                stock = Mid(stock, 1, count1)
                b = b + " -:-  " + stock

                ' Remove strip stock exc cost from variable 
                orderlength = count1 + 2
                stock = Mid(a, orderlength)
                a = stock
                count1 = stock.IndexOf("#")
                stock = Mid(stock, 1, count1)
                ' Pads the cost so the list columns roughly line up; costs longer than four
                ' characters get six spaces.
                count2 = stock.Length
                If count2 = 1 Then
                    stock = stock + "              "
                End If
                If count2 = 2 Then
                    stock = stock + "           "
                End If
                If count2 = 3 Then
                    stock = stock + "          "
                End If
                If count2 = 4 Then
                    stock = stock + "        "
                End If
                If count2 > 4 Then
                    stock = stock + "      "
                End If

                If count2 > 5 Then
                    stock = stock & ""
                End If
                costtxt = stock
                ' The cost goes in front, so every list line starts with it. Button1_Click skips
                ' the first 8 characters on that basis.
                b = stock + b
                ' Strip number ordered
                orderlength = count1 + 2
                stock = Mid(a, orderlength)
                a = stock
                count1 = stock.IndexOf("#")
                stock = Mid(stock, 1, count1)
                b = b + "---       Number ordered:-" + stock + " "
                numberorderedtxt = stock
                ' Strip number received   
                orderlength = count1 + 2
                stock = Mid(a, orderlength)
                a = stock
                count1 = stock.IndexOf("#")
                stock = Mid(stock, 1, count1)
                b = b + "       Received:-" + stock + " "
                ' strip date of order 
                orderlength = count1 + 2
                stock = Mid(a, orderlength)
                a = stock
                count1 = stock.IndexOf("#")
                stock = Mid(stock, 1, count1)
                b = b + "       On Date:-" + stock
                line = b
                ' The "---" marker becomes four spaces. The replace runs over the whole line, so
                ' any "---" inside field text changes too.
                line = line.Replace("---", "    ")
                ListBox1.Items.Add(line)
                ' calculate total cost so far; a line that does not parse costs 0
                total = 0
                If Decimal.TryParse(costtxt, numberorderedcost) Then


                    If Integer.TryParse(numberorderedtxt, numberordered2) Then
                        total = numberordered2 * numberorderedcost
                    Else
                        MsgBox("Error parsing totals for cost of order")
                    End If

                Else
                    MsgBox("Error parsing totals for cost of order")
                End If
                'Now add to display text for printing if called from option 8
                descdisplay = descdisplay + line + "   cost:-" + total.ToString() + Environment.NewLine
                total1 = total1 + total
            Next
            descdisplay = descdisplay + Environment.NewLine + "TOTAL COST OF ORDER=" + total1.ToString() + Environment.NewLine
            ' Now print list if option 8 flagged
            If opt8flag = True Then
                Dim tp As TextPrint = New TextPrint(descdisplay)
                tp.Font = New Font("Arial Narrow", 8.25)
                tp.Print()
                Me.Close()
            End If
            '-- option 8 stuff end 
        Else
            MsgBox("No acive replenish order found!")
            Me.Close()
        End If
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click


        Dim result As String = ""
        Dim descstring As String
        Dim result2 As String = ""
        Dim ErrorBuilder2 As String = ""
        Dim stocklength1 As Integer
        Dim stocklength As Integer = 0
        Dim numberordered As String = ""
        Dim extract As Integer = 0
        Dim stocklength2 As Integer
        Dim stockcode, textbefore As String
        Dim stocklength22 As Integer
        Dim textafter As String
        Dim stock As String = "¦"
        Dim result4 As String = ""
        ' check if order exists 
        result2 = GetFileContents(My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder2)
        If ErrorBuilder2 = "" Then
            ' end checking if order exists 
            If ListBox1.SelectedIndex > -1 Then
                descstring = ListBox1.SelectedItem
                stocklength2 = descstring.IndexOf("Number ordered:-")
                ' IndexOf is 0-based and "Number ordered:-" is 16 characters, so +17 is the
                ' 1-based position of the number. Eight characters are read, the number plus
                ' trailing spaces, and TryParse accepts those spaces. The 7-character limit on
                ' TextBox1 keeps at least one space inside this window. If parsing fails, extract
                ' stays 0.
                numberordered = Mid(descstring, stocklength2 + 17, 8)


                If Integer.TryParse(numberordered, extract) Then
                    numberordered = extract.ToString()
                    numberordered = numberordered.Trim()
                End If
                'now you have the actual selected item and index
                stocklength22 = 0
                stocklength = 0
                stock = result2
                Dim orderid As Integer
                ' "-:-" is 3 characters, so +4 turns the 0-based index into the 1-based position
                ' just after it. Once trimmed, the key is the text between "-:-" and "Number
                ' ordered:-".
                orderid = descstring.IndexOf("-:-")
                orderid = orderid + 4
                stocklength1 = descstring.IndexOf("Number ordered:-")
                stockcode = Mid(descstring, orderid, (stocklength1 - orderid + 1))
                stockcode = stockcode.Trim()
                ' The key is found as a whole field, between two '#', so a longer key or another
                ' field that holds it is not taken. The '#' index + 1 is the key's 0-based start,
                ' and +1 again gives the 1-based start that Mid needs.
                stocklength = result2.IndexOf("#" + stockcode + "#") + 1
                stocklength = stocklength + 1
                stocklength22 = stocklength
                stock = Mid(result2, stocklength)
                stocklength = stock.IndexOf("#")
                stocklength22 = stocklength22 + stocklength
                ' Each pass steps past one '#' and adds the next field's length: first the cost,
                ' then number ordered. The '#' after the key is already covered by starting from a
                ' 1-based position.
                For i = 1 To 2
                    stocklength = stocklength + 2
                    stock = Mid(stock, stocklength)
                    stocklength = stock.IndexOf("#")
                    stocklength22 = stocklength22 + stocklength
                Next
                ' Takes the number-ordered length off again, so the total ends on the last
                ' character of the cost field.
                stocklength22 = stocklength22 - stocklength
                ' Rebuilds the record up to and including the cost, then writes the ordered number
                ' back into its own field. For example, with "¦X#AB12#2.50#10#N#d#" the key AB12
                ' starts at 1-based position 4, so 4 + 4 (key) + 4 (cost) = 12. The prefix is then
                ' "¦X#AB12#2.50" followed by "#10#".
                textbefore = Mid(result2, 1, stocklength22) + "#" + numberordered + "#"
                textafter = Mid(result2, stocklength22 + 1)
                stock = textafter

                ' Skips the '#' before number ordered and then the number itself. This leaves
                ' textafter starting at the Y/N received flag.
                stocklength = stock.IndexOf("#")
                stocklength = stocklength + 2
                stock = Mid(stock, stocklength)
                stocklength = stock.IndexOf("#")
                stocklength = stocklength + 2
                stock = Mid(stock, stocklength)
                textafter = stock
                Dim answer As String

                If Mid(textafter, 1, 1) = "Y" Then

                    MsgBox("This item is already marked as received!")
                End If
                If Mid(textafter, 1, 1) = "N" Then
                    answer = MsgBox("Please confirm this item has been FULLY received else use button below to change number ordered before marking as received", MsgBoxStyle.YesNo)
                    If answer = vbYes Then
                        ' Rewrites the whole order file with this record's flag set to Y. The
                        ' stock increase below is a separate write to stock.txt.
                        result = SaveTextToFile((textbefore + "Y" + Mid(textafter, 2)), My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder2)
                        If ErrorBuilder2 <> "" Then
                            MsgBox("Error saving replen file")
                            Exit Sub
                        End If

                        Dim stocktext As String = ""
                        stocklength22 = 0
                        stocklength = 0
                        stocktext = GetFileContents(My.Settings.newdirect & "stock.txt", ErrorBuilder2)

                        If ErrorBuilder2 = "" AndAlso stocktext.Length > 4 Then
                            stock = stocktext
                            ' In stock.txt the field straight after the key holds the amount in
                            ' stock. The key is found as a whole field, between two '#', and the
                            ' '#' index + 2 is its 1-based start. textbefore keeps everything up to
                            ' and including the '#' after the key.
                            stocklength = stock.IndexOf("#" + stockcode + "#")
                            If stocklength > -1 Then
                                stocklength = stocklength + 2
                                stocklength22 = stocklength
                                stock = Mid(stocktext, stocklength)
                                stocklength = stock.IndexOf("#")
                                stocklength22 = stocklength22 + stocklength
                                textbefore = Mid(stocktext, 1, stocklength22)
                                textafter = Mid(stocktext, stocklength22 + 1)

                                stocklength = textafter.IndexOf("#")
                                stock = Mid(textafter, 1, stocklength)
                                Dim amountinstock As Integer
                                ' If the stored amount does not parse, amountinstock is 0, so the
                                ' amount written is the ordered number alone.
                                Integer.TryParse(stock, amountinstock)
                                ' Adds the ordered number read from the list line, e.g. 25 in
                                ' stock plus 10 ordered is written back as 35.
                                amountinstock = amountinstock + extract
                                textafter = amountinstock.ToString() + Mid(textafter, stocklength + 1)
                                result4 = SaveTextToFile((textbefore + textafter), My.Settings.newdirect & "stock.txt", ErrorBuilder2)
                                poplist_replen()
                                If ErrorBuilder2 = "" Then
                                    MsgBox("Item marked as received and  " + numberordered + " added to stock for this item in database file", MsgBoxStyle.Exclamation, "Information")
                                Else
                                    MsgBox("Item marked as received but error saving stock.txt - please manually adjust amount in stock for this item", MsgBoxStyle.Exclamation, "Information")
                                End If


                                Dim fullOrder As Boolean = True


                                ' Re-read after saving so the check below sees the Y just written,
                                ' and so the archive holds it.
                                result2 = GetFileContents(My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder2)

                                ' In the default single-selection mode, SetSelected replaces the
                                ' selection, so SelectedItem is item i on each pass. Every line is
                                ' checked against the file, and any N keeps the order open.
                                For i As Integer = 0 To ListBox1.Items.Count - 1
                                    ListBox1.SetSelected(i, True)

                                    If ListBox1.SelectedIndex > -1 Then
                                        descstring = ListBox1.SelectedItem
                                        stocklength2 = descstring.IndexOf("Number ordered:-")
                                        numberordered = Mid(descstring, stocklength2 + 17, 8)


                                        If Integer.TryParse(numberordered, extract) Then
                                            numberordered = extract.ToString()
                                            numberordered = numberordered.Trim()
                                        End If
                                        'now you have the actual selected item and index
                                        stocklength22 = 0
                                        stocklength = 0
                                        stock = result2
                                        orderid = descstring.IndexOf("-:-")
                                        orderid = orderid + 4
                                        stocklength1 = descstring.IndexOf("Number ordered:-")
                                        stockcode = Mid(descstring, orderid, (stocklength1 - orderid + 1))
                                        stockcode = stockcode.Trim()
                                        stocklength = result2.IndexOf("#" + stockcode + "#") + 1
                                        stocklength = stocklength + 1
                                        stocklength22 = stocklength
                                        stock = Mid(result2, stocklength)
                                        stocklength = stock.IndexOf("#")
                                        stocklength22 = stocklength22 + stocklength
                                        For j = 1 To 2
                                            stocklength = stocklength + 2
                                            stock = Mid(stock, stocklength)
                                            stocklength = stock.IndexOf("#")
                                            stocklength22 = stocklength22 + stocklength
                                        Next
                                        stocklength22 = stocklength22 - stocklength
                                        textbefore = Mid(result2, 1, stocklength22) + "#" + numberordered + "#"
                                        textafter = Mid(result2, stocklength22 + 1)
                                        stock = textafter

                                        stocklength = stock.IndexOf("#")
                                        stocklength = stocklength + 2
                                        stock = Mid(stock, stocklength)
                                        stocklength = stock.IndexOf("#")
                                        stocklength = stocklength + 2
                                        stock = Mid(stock, stocklength)
                                        textafter = stock
                                        If Mid(textafter, 1, 1) = "N" Then
                                            fullOrder = False
                                        End If
                                    End If
                                Next

                                If fullOrder Then

                                    Dim today As String = DateTime.Now.ToString("yyyyMMdd")
                                    Dim filename As String = My.Settings.newdirect + today + "ReplenArchive.txt"

                                    ' An empty order file is what Form6_Load treats as no active
                                    ' order. StreamWriter replaces an existing file, so a second
                                    ' order completed on the same day overwrites that day's
                                    ' archive.
                                    result = SaveTextToFile("", My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder2)
                                    result = SaveTextToFile(result2, filename, ErrorBuilder2)

                                    MsgBox("Replenish order is all marked as received. It has now been archived under name " + filename, MsgBoxStyle.Exclamation, "Information")

                                    Me.Close()
                                End If


                            Else
                                MsgBox("Could Not find this item in database. Please check it hasn't been deleted", MsgBoxStyle.Exclamation, "Information")
                            End If

                        Else
                            MsgBox("No stock found!")
                            Me.Close()
                        End If
                    Else


                    End If


                End If
            Else
                MsgBox("No item selected in list!", MsgBoxStyle.Exclamation, "Information")
            End If
        Else
            MsgBox("Error reading replen file")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' check if increment allowed 
        Dim descstring As String
        Dim result As String
        Dim stocklength1 As Integer
        Dim newnumber As String = ""
        Dim result3 As String
        Dim stocklength As Integer = 0
        Dim numberordered As String
        Dim extract As Integer = 0
        Dim stocklength2 As Integer
        Dim stockcode, textbefore As String
        Dim stocklength22 As Integer
        Dim textafter As String
        Dim stock As String = "¦"
        Dim ErrorBuilder32 As String = ""
        Dim result4 As String = ""
        result = GetFileContents(My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder32)
        If ErrorBuilder32 = "" Then
            ' check if order exists 
            If TextBox1.Text.Length > 7 Then
                MsgBox("Too many chars entered in new value. Max is 7")
            End If
            If ListBox1.SelectedIndex > -1 And Not TextBox1.Text = "" And TextBox1.Text.Length < 8 Then
                descstring = ListBox1.SelectedItem
                stocklength2 = descstring.IndexOf("Number ordered:-")
                numberordered = Mid(descstring, stocklength2 + 17, 8)
                newnumber = TextBox1.Text.Trim()

                If Integer.TryParse(numberordered, extract) Then
                    numberordered = extract.ToString()
                    numberordered = numberordered.Trim()
                End If
                'now you have the actual selected item and index
                stocklength22 = 0
                stocklength = 0
                stock = result
                Dim orderid As Integer
                orderid = descstring.IndexOf("-:-")
                orderid = orderid + 4
                stocklength1 = descstring.IndexOf("Number ordered:-")
                stockcode = Mid(descstring, orderid, (stocklength1 - orderid + 1))
                stockcode = stockcode.Trim()
                stocklength = result.IndexOf("#" + stockcode + "#") + 1
                stocklength = stocklength + 1
                stocklength22 = stocklength
                stock = Mid(result, stocklength)
                stocklength = stock.IndexOf("#")
                stocklength22 = stocklength22 + stocklength
                For i = 1 To 2
                    stocklength = stocklength + 2
                    stock = Mid(stock, stocklength)
                    stocklength = stock.IndexOf("#")
                    stocklength22 = stocklength22 + stocklength
                Next
                stocklength22 = stocklength22 - stocklength
                ' Same record rebuild as in Button2_Click, but the new number from TextBox1
                ' replaces number ordered. The received flag and later fields are kept.
                textbefore = Mid(result, 1, stocklength22) + "#" + newnumber + "#"
                textafter = Mid(result, stocklength22 + 1)
                stock = textafter

                stocklength = stock.IndexOf("#")
                stocklength = stocklength + 2
                stock = Mid(stock, stocklength)
                stocklength = stock.IndexOf("#")
                stocklength = stocklength + 2
                stock = Mid(stock, stocklength)
                textafter = stock
                ' Stock in stock.txt was already raised by the old number when the item was marked
                ' received, and nothing here changes it, hence the warning. If the flag is neither
                ' Y nor N, nothing is saved.
                If Mid(textafter, 1, 1) = "Y" Then
                    result3 = MsgBox("This item was marked as " + numberordered + "  received and was added to stock amount in database. If you continue please manually adjust amount in stock. Continue?", MsgBoxStyle.YesNo)
                    If result3 = vbYes Then
                        result4 = SaveTextToFile((textbefore + textafter), My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder32)
                        If ErrorBuilder32 <> "" Then
                            MsgBox("Error saving replen file")
                            Exit Sub
                        End If
                        poplist_replen()
                        MsgBox("Amount ordered changed from " + numberordered + " to " + newnumber + " for selected item", MsgBoxStyle.Exclamation, "Information")
                    Else

                    End If
                End If
                If Mid(textafter, 1, 1) = "N" Then
                    result4 = SaveTextToFile((textbefore + textafter), My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder32)
                    If ErrorBuilder32 <> "" Then
                        MsgBox("Error saving replen file")
                        Exit Sub
                    End If
                    poplist_replen()
                    MsgBox("Amount ordered changed from " + numberordered + " to " + newnumber + " for selected item", MsgBoxStyle.Exclamation, "Information")
                End If


            Else
                If ListBox1.SelectedIndex = -1 Then
                    MsgBox("None in list selected!")
                End If

            End If
        Else
            MsgBox("Error reading replen file")
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' code to only allow entry of  numbers as new value in textbox1
        Dim userinput As String = TextBox1.Text
        Dim pos As Integer = TextBox1.SelectionStart
        Dim charsremovedcount As Integer
        Dim x As String
        Dim acceptedinput As String = "1234567890" & vbCrLf
        ' Removes every character other than digits, CR and LF, and Replace drops all copies of a
        ' rejected character at once. Setting Text raises TextChanged again, and that second pass
        ' finds nothing to remove.
        For i As Integer = 0 To TextBox1.Text.Length - 1
            x = TextBox1.Text.Substring(i, 1)
            If Not acceptedinput.Contains(x) Then
                userinput = userinput.Replace(x, String.Empty)
                charsremovedcount = 1
            End If
        Next
        TextBox1.Text = userinput
        ' charsremovedcount is only ever 0 or 1, so the caret moves back one place whenever
        ' anything was removed.
        TextBox1.Select(pos - charsremovedcount, 0)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clears all 2001 entries, so the list must not hold more lines than that.
        For i = 0 To 2000
            mystockalready(i) = ""
        Next
        Dim counter As Integer

        ' if adding to existing replenish stock order bring in to add array to prevent addition of existing items

        For item As Integer = 0 To ListBox1.Items.Count - 1
            ' (i.e. strip "- " which is after 7 spaces - may be more spaces than 7 in future but doesn't matter)
            mystockalready(item) = Mid(ListBox1.Items(item), 9).Trim
            counter = mystockalready(item).IndexOf("Number ordered:-")
            mystockalready(item) = Mid(mystockalready(item), 1, counter).Trim


        Next

        ' ShowDialog blocks, so morestock stays True while Form4 is open and is cleared only after
        ' it closes.
        Dim frm As Form4 = New Form4()
        morestock = True
        frm.Text = "Add stock to existing replenish stock order"
        frm.ShowDialog()
        Dim result2 As String = ""
        Dim ErrorBuilder2 As String = ""
        result2 = GetFileContents(My.Settings.newdirect & "ReplenOrder.txt", ErrorBuilder2)

        ' The list is reloaded only if the order file still has content.
        If ErrorBuilder2 = "" And Not result2 = "" Then
            poplist_replen()
        End If
        morestock = False
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub


End Class
