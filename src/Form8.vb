Public Class Form8
    ''' <summary>
    ''' Returns Nothing when reading fails and puts the message in ErrInfo. Callers test ErrInfo,
    ''' not the result.
    ''' </summary>
    Function GetFileContents(ByVal FullPath As String,
                            Optional ByRef ErrInfo As String = "") As String
        ' Loads a file returning the file as a string

        Dim strContents As String
        Dim objReader As IO.StreamReader

        Try

            objReader = New System.IO.StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            ' Handle the error
            ErrInfo = Ex.Message

        End Try

    End Function

    ''' <summary>
    ''' On failure it returns False and puts the message in ErrInfo. The file is created or
    ''' overwritten.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String,
                        ByVal FullPath As String,
                       Optional ByRef ErrInfo As String = "") As Boolean
        ' Bare bones - it just does it or returns False
        Dim retval As Boolean = False
        Dim objWriter As IO.StreamWriter

        Try
            objWriter = New System.IO.StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            retval = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return retval
    End Function

    Public Sub Form8_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Nothing to preload - new invoice  - display date at top of form
        Dim datestring As Date = Today()

        Me.Label8.Text = "INVOICE " & datestring
        ' form becomes full screen size
        Me.WindowState = FormWindowState.Maximized

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim workdate As Date = Today
        Dim invoicefile As String
        Dim stockbefore As String = ""
        Dim stockcount As String = ""
        Dim outputstring As String = ""
        Dim orderline As String = ""
        Dim stockdesc As String = ""
        Dim stockafter As String = ""
        Dim writeok As String = ""
        Dim errdata As String = ""
        Dim writeok1 As String = ""
        Dim doldstrip As Integer = 0
        Dim doldstrip1 As Integer = 0
        Dim numberordered As Integer = 0
        Dim newstocklevel As Integer = 0
        Dim invoicenotes As String = ""

        '
        ' Validation
        '
        TextBox1.Text = TextBox1.Text.Trim
        TextBox2.Text = TextBox2.Text.Trim
        TextBox3.Text = TextBox3.Text.Trim
        TextBox4.Text = TextBox4.Text.Trim
        TextBox5.Text = TextBox5.Text.Trim
        TextBox6.Text = TextBox6.Text.Trim
        ' A single space keeps every '#'-separated field non-empty. TextBox7 is not trimmed.
        If TextBox1.Text = "" Then TextBox1.Text = " "
        If TextBox2.Text = "" Then TextBox2.Text = " "
        If TextBox3.Text = "" Then TextBox3.Text = " "
        If TextBox4.Text = "" Then TextBox4.Text = " "
        If TextBox5.Text = "" Then TextBox5.Text = " "
        If TextBox6.Text = "" Then TextBox6.Text = " "
        If TextBox7.Text = "" Then TextBox7.Text = " "
        '
        invoicenotes = invoicenotes & TextBox7.Text

        Dim ErrInfo2 As String = ""
        nextinvno = GetFileContents(My.Settings.newdirect & "NextInvoiceNo.txt", ErrInfo2)   ' GLOBAL VARIABLE
        '
        If ErrInfo2 <> "" Then ' ERROR READING NEXT INVOICE NUMBER HENCE END
            MsgBox("Error reading next invoice number in file 'NextInvoiceNo.txt'")
            Me.Close()
            Exit Sub
        End If

        Dim nextno As Integer = 0
        Dim shortby As Integer
        '
        invoicefile = My.Settings.newdirect & nextinvno & "Invoice.txt"
        '
        Dim invno As Integer
        If Integer.TryParse(nextinvno, invno) Then
        Else
            MsgBox("Error reading next inoice number." &
                    "Check file 'NextInvoiceNo.txt' present and has an integer")
            Exit Sub
        End If
        '
        nextno = invno + 1
        ' The number is advanced before the invoice is written, so it is used up even if a later
        ' step fails. If it cannot be advanced, nothing is done, as the number would be used again.
        writeok1 = SaveTextToFile(nextno.ToString, My.Settings.newdirect & "NextInvoiceNo.txt", errdata)
        If errdata <> "" Then
            MsgBox("Error saving next invoice number in file 'NextInvoiceNo.txt'")
            Exit Sub
        End If
        '
        outputstring = nextinvno & "#" & workdate.ToString("d") & "#" & TextBox1.Text &
                "#" & TextBox2.Text & "#" & TextBox3.Text & "#"

        outputstring = outputstring & TextBox4.Text & "#" & TextBox5.Text & "#" & TextBox6.Text & "#"

        '
        '    AMEND STOCK FILE FOR REDUCED STOCK LEVEL
        '
        Dim stock As String = ""
        Dim linetoedit As String = ""
        Dim record2 As String = ""
        '
        ' READ STOCK FILE
        '
        stock = GetFileContents(My.Settings.newdirect & "stock.txt", errdata)
        If errdata <> "" Then
            MsgBox("Error reading file stock.txt - check it exists and not been deleted")
            Exit Sub
        End If
        Dim reststock As String = ""
        Dim hashpos As Integer = 0
        For i As Integer = 0 To (ListBox1.Items.Count - 1)
            outputstring = outputstring & ListBox1.Items.Item(i) & "#"
            orderline = ListBox1.Items.Item(i)
            ' The ORDER TOTAL line is already in outputstring before this check. Lines after it
            ' are neither written nor taken from stock.
            If Mid(orderline, 1, 11) = "ORDER TOTAL" Then Exit For
            '
            ' GET STOCK DESCRIPTION AND NUMBER ORDERED FROM ORDER LINE
            '
            doldstrip = orderline.IndexOf("Desc:") + 6
            doldstrip1 = orderline.IndexOf("Loc:")
            ' "Desc:" has 5 characters, so IndexOf + 6 is the 1-based position just after it. The
            ' length stops one character before "Loc:", and the result is then trimmed.
            stockdesc = Mid(orderline, doldstrip, doldstrip1 - doldstrip)
            stockdesc = stockdesc.Trim

            ' "No. Ordered: " has 13 characters. The count must fit in the next six characters and
            ' be numeric, or CInt throws.
            doldstrip = orderline.IndexOf("No. Ordered: ") + 14
            numberordered = CInt(Mid(orderline, doldstrip, 6))
            '
            '  MUST WRITE STOCK HERE BEFORE READING NEXT LINE SO STOCK IS REAL TIME
            If linetoedit = "" Then
                ' The stock text must hold each record as "#description#count#rest". The
                ' description is found as a whole field, between two '#', and the '#' index + 1 is
                ' its 0-based start; an item no longer in the stock file is left out. Mid is 1-based
                ' while IndexOf is 0-based, so reststock starts on the '#' before the description,
                ' and stockbefore keeps everything before the description, including that '#'.
                hashpos = stock.IndexOf("#" & stockdesc & "#") + 1  ' Stock file = stock
                If hashpos = 0 Then Continue For
                reststock = Mid(stock, hashpos)
                stockbefore = Mid(stock, 1, hashpos)

                ' The first '#' is the one just before the description. Adding 2 turns its 0-based
                ' index into the 1-based position after it.
                doldstrip1 = reststock.IndexOf("#") ' STRIP TO END OF DESC
                doldstrip1 = doldstrip1 + 2
                reststock = Mid(reststock, doldstrip1)
                ' This '#' ends the description, so reststock now starts at the stock count.
                doldstrip1 = reststock.IndexOf("#") ' STRIP TO NEXT POSITION
                doldstrip1 = doldstrip1 + 2
                reststock = Mid(reststock, doldstrip1)
                hashpos = reststock.IndexOf("#")
                stockcount = Mid(reststock, 1, hashpos)
                ' This skips past the '#' after the count. stockafter keeps the rest of the stock
                ' text unchanged.
                reststock = Mid(reststock, hashpos + 2)
                stockafter = reststock
                '
                Dim amountinstock As Integer
                ' If the stored count does not parse, amountinstock stays 0. The whole order is then
                ' reported as short and the stock is set to 0.
                If Integer.TryParse(stockcount, amountinstock) Then ' amountinstock - stock in file

                End If
                newstocklevel = amountinstock - numberordered ' NO. ORDERED

                If newstocklevel < 0 Then
                    shortby = newstocklevel * -1
                    MsgBox("Stock Item:  " & stockdesc & "  ran out of stock whilst processing this order." & Environment.NewLine &
                               "Probably due to another invoice being processed at same time" & Environment.NewLine &
                               "Short by " & shortby.ToString & "  Stock now zero in database for this item. Please adjust invoice cost. This info added to invoice notes")
                    invoicenotes = "Stock Item:  " & stockdesc & "  ran out of stock whilst processing this order." &
                        "Short by " & shortby.ToString & "  Stock now zero in database for this item. Please adjust invoice costs." & invoicenotes
                    newstocklevel = 0

                End If

                ' Rebuilds the text as before, with only the count replaced. For example, a count
                ' of 12 with 5 ordered gives 7; with 15 ordered it gives 0 and a shortfall of 3.
                stock = stockbefore & stockdesc & "#" & newstocklevel.ToString() & "#" & stockafter
                ' SAVE AMENDED STOCK FILE HERE
                record2 = SaveTextToFile(stock, My.Settings.newdirect & "stock.txt", errdata)
            End If

        Next i
        ' Each save writes the whole stock text, so after a failed one the amounts are checked by
        ' hand. The invoice is still written.
        If errdata <> "" Then
            MsgBox("Error saving file stock.txt - please check amount in stock of the items on this invoice (Opt 3 Main Menu)")
            errdata = ""
        End If
        ' The last order field already ends in '#', so the notes follow "##*#". Shortfall messages
        ' are placed before the staff notes.
        outputstring = outputstring & "#*#" & invoicenotes

        '
        ' CHECK IF INVOICE ALREADY EXISTS
        Dim invoicetext As String = ""
        Dim errdata3 As String = ""
        invoicetext = GetFileContents(invoicefile, errdata3)
        ' Any read error counts as "no such invoice", not only a missing file.
        If errdata3 <> "" Then ' INVOICE FILE NOT FOUND - HENCE NEW INVOICE
            writeok = SaveTextToFile(outputstring, invoicefile, errdata)

            If errdata = "" Then
                MsgBox("Invoice successfully created - Invoice number: " & nextinvno, vbExclamation, "Information")
            Else
                MsgBox("Error saving invoice - Invoice number: " & nextinvno & " not created. Stock was already taken for this order, please adjust it (Opt 3 Main Menu)", vbExclamation, "Information")
            End If
            Me.Close()
        Else ' INVOICE FILE ALREADY EXISTS - TAKE NEXT INVOICE NUMBER
            ' The number file already holds invno + 1 from the earlier save, so the invoice
            ' takes that number and the file is advanced again.
            nextinvno = GetFileContents(My.Settings.newdirect & "NextInvoiceNo.txt", ErrInfo2)   ' GLOBAL VARIABLE
            '
            If ErrInfo2 = "" Then
                invoicefile = My.Settings.newdirect & nextinvno & "Invoice.txt"
                ' The invoice text starts with its number, which is now the new one.
                outputstring = nextinvno & outputstring.Substring(outputstring.IndexOf("#"))
                '
                If Integer.TryParse(nextinvno, invno) Then
                    nextno = invno + 1
                    writeok1 = SaveTextToFile(nextno.ToString, My.Settings.newdirect & "NextInvoiceNo.txt", errdata)
                End If
            Else
                ' invoicefile still names the existing invoice, so nothing is written over it.
                errdata = ErrInfo2
            End If

            ' Nor is an invoice written under a number that the number file was not advanced past.
            If errdata = "" Then writeok = SaveTextToFile(outputstring, invoicefile, errdata)
            If errdata = "" Then
                MsgBox("Invoice successfully created - Invoice number: " & nextinvno, vbExclamation, "Information")
            Else
                MsgBox("Error saving invoice - Invoice number: " & nextinvno & " not created. Stock was already taken for this order, please adjust it (Opt 3 Main Menu)", vbExclamation, "Information")
            End If
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Removes '#', '¦' and '=' as they are typed or pasted, because '#' separates the fields in
    ''' the invoice and stock files. Setting Text raises this event again, but the second pass finds
    ''' nothing to remove.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

        Dim findChars As String = "#¦="
        Dim strBefore As String = TextBox1.Text
        Dim replaceWith As String

        Dim intCaretpos As Integer = TextBox1.SelectionStart
        Dim n As Integer

        For i As Integer = 0 To (TextBox1.Text.Length - 1)
            replaceWith = TextBox1.Text.Substring(i, 1)
            If findChars.Contains(replaceWith) Then
                strBefore = strBefore.Replace(replaceWith, String.Empty)
                n = 1
            End If
        Next

        TextBox1.Text = strBefore
        ' The caret moves back by only one place, even when several characters were removed.
        TextBox1.Select(intCaretpos - n, 0)
    End Sub

    ''' <summary>
    ''' Same filter as TextBox1_TextChanged.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Dim findChars As String = "#¦="
        Dim strBefore As String = TextBox2.Text
        Dim replaceWith As String

        Dim intCaretpos As Integer = TextBox2.SelectionStart
        Dim n As Integer

        For i As Integer = 0 To (TextBox2.Text.Length - 1)
            replaceWith = TextBox2.Text.Substring(i, 1)
            If findChars.Contains(replaceWith) Then
                strBefore = strBefore.Replace(replaceWith, String.Empty)
                n = 1
            End If
        Next

        TextBox2.Text = strBefore
        TextBox2.Select(intCaretpos - n, 0)
    End Sub

    ''' <summary>
    ''' Same filter as TextBox1_TextChanged.
    ''' </summary>
    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

        Dim findChars As String = "#¦="
        Dim strBefore As String = TextBox3.Text
        Dim replaceWith As String

        Dim intCaretpos As Integer = TextBox3.SelectionStart
        Dim n As Integer

        For i As Integer = 0 To (TextBox3.Text.Length - 1)
            replaceWith = TextBox3.Text.Substring(i, 1)
            If findChars.Contains(replaceWith) Then
                strBefore = strBefore.Replace(replaceWith, String.Empty)
                n = 1
            End If
        Next

        TextBox3.Text = strBefore
        TextBox3.Select(intCaretpos - n, 0)
    End Sub

    ''' <summary>
    ''' Same filter as TextBox1_TextChanged.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        Dim findChars As String = "#¦="
        Dim strBefore As String = TextBox4.Text
        Dim replaceWith As String

        Dim intCaretpos As Integer = TextBox4.SelectionStart
        Dim n As Integer

        For i As Integer = 0 To (TextBox4.Text.Length - 1)
            replaceWith = TextBox4.Text.Substring(i, 1)
            If findChars.Contains(replaceWith) Then
                strBefore = strBefore.Replace(replaceWith, String.Empty)
                n = 1
            End If
        Next

        TextBox4.Text = strBefore
        TextBox4.Select(intCaretpos - n, 0)
    End Sub

    ''' <summary>
    ''' Same filter as TextBox1_TextChanged.
    ''' </summary>
    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        Dim findChars As String = "#¦="
        Dim strBefore As String = TextBox5.Text
        Dim replaceWith As String

        Dim intCaretpos As Integer = TextBox5.SelectionStart
        Dim n As Integer

        For i As Integer = 0 To (TextBox5.Text.Length - 1)
            replaceWith = TextBox5.Text.Substring(i, 1)
            If findChars.Contains(replaceWith) Then
                strBefore = strBefore.Replace(replaceWith, String.Empty)
                n = 1
            End If
        Next

        TextBox5.Text = strBefore
        TextBox5.Select(intCaretpos - n, 0)
    End Sub

    ''' <summary>
    ''' Same filter as TextBox1_TextChanged.
    ''' </summary>
    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        Dim findChars As String = "#¦="
        Dim strBefore As String = TextBox6.Text
        Dim replaceWith As String

        Dim intCaretpos As Integer = TextBox6.SelectionStart
        Dim n As Integer

        For i As Integer = 0 To (TextBox6.Text.Length - 1)
            replaceWith = TextBox6.Text.Substring(i, 1)
            If findChars.Contains(replaceWith) Then
                strBefore = strBefore.Replace(replaceWith, String.Empty)
                n = 1
            End If
        Next

        TextBox6.Text = strBefore
        TextBox6.Select(intCaretpos - n, 0)
    End Sub

    ''' <summary>
    ''' Same filter as TextBox1_TextChanged. Notes are stored after "*#" in the invoice.
    ''' </summary>
    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged

        Dim findChars As String = "#¦="
        Dim strBefore As String = TextBox7.Text
        Dim replaceWith As String

        Dim intCaretpos As Integer = TextBox7.SelectionStart
        Dim n As Integer

        For i As Integer = 0 To (TextBox7.Text.Length - 1)
            replaceWith = TextBox7.Text.Substring(i, 1)
            If findChars.Contains(replaceWith) Then
                strBefore = strBefore.Replace(replaceWith, String.Empty)
                n = 1
            End If
        Next

        TextBox7.Text = strBefore
        TextBox7.Select(intCaretpos - n, 0)
    End Sub

End Class
