Imports System.Drawing.Printing
''' <summary>
''' Shows a saved invoice by number and prints it. In adjustment mode it adds a charge or refund
''' line, recomputes the total and saves the file.
''' </summary>
Public Class Form9

    'loading, def file contents
    Function GetFileContents(ByVal FullPath As String,
              Optional ByRef ErrInfo As String = "") As String

        ' On any exception the message goes into ErrInfo and the function returns Nothing. Callers
        ' test ErrInfo, not the return value, to detect a missing file.
        Dim strContents As String
        Dim objReader As IO.StreamReader

        Try

            objReader = New IO.StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try

    End Function

    'saving new file contents
    Function SaveTextToFile(ByVal strData As String,
        ByVal FullPath As String,
       Optional ByRef ErrInfo As String = "") As Boolean

        ' This overwrites any existing file. On failure the result is False and ErrInfo holds the
        ' message.
        Dim bAns As Boolean = False
        Dim objWriter As IO.StreamWriter
        Try
            objWriter = New IO.StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message

        End Try
        Return bAns

    End Function

    Public Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' Everything but the number box stays hidden until an invoice is found.
        Button2.Hide()
        Button3.Hide()
        Button4.Hide()
        TextBox2.Hide()
        TextBox3.Hide()
        TextBox4.Hide()
        TextBox5.Hide()
        TextBox6.Hide()
        TextBox7.Hide()
        TextBox8.Hide()

        Label10.Hide()
        Label2.Hide()
        Label3.Hide()
        Label4.Hide()
        Label5.Hide()
        Label6.Hide()
        Label7.Hide()
        Label8.Hide()
        ListBox1.Hide()
        ' In adjustment mode the adjustment inputs stay hidden until an invoice has been loaded.
        If opt11flag = True Then
            Button2.Hide()
            Me.Text = "Adjust cost of invoice "
            TextBox9.Hide()
            TextBox10.Hide()
            Label11.Hide()
            Label12.Hide()
        End If

        'set default invoice number
        Dim DirFile As String = ""
        Dim IErrInfo As String = ""
        Dim nextinvnoint As Integer
        ' The last invoice created is one less than the number held in NextInvoiceNo.txt.
        ' newdirect is joined directly to file names, so it must end with a path separator.
        DirFile = GetFileContents(My.Settings.newdirect & "NextInvoiceNo.txt", IErrInfo)
        nextinvno = DirFile
        If IErrInfo = "" Then 'there is not an error message there's a number 
            ' If the text is not a whole number the box shows 0. If the file cannot be read the
            ' box is left as it was.
            If (Int32.TryParse(nextinvno, nextinvnoint)) Then
                nextinvnoint -= 1
            End If
            TextBox1.Text = nextinvnoint.ToString
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click 'get details
        Dim DirFile As String = ""
        Dim IErrInfo As String = ""
        Dim Invnumberpass As String = TextBox1.Text.Trim
        Dim filename As String
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim infile As String = ""
        Dim infile2 As String = ""
        Dim namey As String
        Dim addy1 As String = ""
        Dim addy2 As String = ""
        Dim addy3 As String = ""
        Dim addy4 As String = ""
        Dim tel As String = ""
        Dim ordy As String = ""
        Dim notesy As String = ""
        ListBox1.Items.Clear()
        ' The file name is the number followed by "Invoice.txt", e.g. "57Invoice.txt".
        filename = My.Settings.newdirect & Invnumberpass & "Invoice.txt"

        DirFile = GetFileContents(filename, IErrInfo)
        'check is valid invoice by if file found
        If IErrInfo = "" Then 'there is not an error message there is an invoice

            i = DirFile.IndexOf("#")
            ' IndexOf is 0-based and Mid is 1-based, so adding 2 lands on the first character
            ' after the first "#". For invoice "57", "#" is at index 2 and the 10-character date
            ' runs from position 4 to 13.
            i = i + 2
            infile2 = Mid(DirFile, i)
            infile = Mid(DirFile, i, 10)
            Label10.Text = "Invoice date: " & infile
            ' This skips the 10-character date and the "#" after it. For invoice "57" the name
            ' starts at position 15.
            i = i + 11
            infile2 = Mid(DirFile, i)
            k = infile2.IndexOf("#")

            ' k is the 0-based index of the next "#", which equals the length of the field before
            ' it.
            namey = Mid(infile2, 1, k)
            TextBox2.Text = namey
            infile2 = Mid(infile2, k + 2)
            k = infile2.IndexOf("#")

            addy1 = Mid(infile2, 1, k)
            TextBox3.Text = addy1
            infile2 = Mid(infile2, k + 2)
            k = infile2.IndexOf("#")

            addy2 = Mid(infile2, 1, k)
            TextBox4.Text = addy2
            infile2 = Mid(infile2, k + 2)
            k = infile2.IndexOf("#")

            addy3 = Mid(infile2, 1, k)
            TextBox5.Text = addy3
            infile2 = Mid(infile2, k + 2)
            k = infile2.IndexOf("#")

            addy4 = Mid(infile2, 1, k)
            TextBox6.Text = addy4
            infile2 = Mid(infile2, k + 2)
            k = infile2.IndexOf("#")

            tel = Mid(infile2, 1, k)
            TextBox7.Text = tel

            ' Each pass first steps past the "#" that ended the previous field. The writer puts
            ' "#" after every line and then "#*#", so the rest starts with "#*#" right after the
            ' last line. At most 8000 lines are read.
            For number = 1 To 8000 Step 1
                infile2 = Mid(infile2, k + 2)
                If Mid(infile2, 1, 3) = "#*#" Then Exit For

                k = infile2.IndexOf("#")

                ordy = Mid(infile2, 1, k)
                ListBox1.Items.Add(ordy)

            Next

            ' This skips the 3-character "#*#" marker. The notes run to the end of the file.
            notesy = Mid(infile2, 4)
            TextBox8.Text = notesy
            Button2.Hide()
            Button3.Show()
            TextBox2.Show()
            TextBox3.Show()
            TextBox4.Show()
            TextBox5.Show()
            TextBox6.Show()
            TextBox7.Show()
            TextBox8.Show()

            Label2.Show()
            Label3.Show()
            Label4.Show()
            Label5.Show()
            Label6.Show()
            Label7.Show()
            Label8.Show()
            Label10.Show()
            ListBox1.Show()
            ' Adjustment mode offers Button4 instead of printing.
            If opt11flag = True Then
                TextBox9.Show()
                TextBox10.Show()
                Label11.Show()
                Label12.Show()
                Button2.Hide()
                Button3.Hide()
                Button4.Show()
            End If

        Else
            Button3.Hide()
            Button2.Hide()
            TextBox2.Hide()
            TextBox3.Hide()
            TextBox4.Hide()
            TextBox5.Hide()
            TextBox6.Hide()
            TextBox7.Hide()
            TextBox8.Hide()

            Label2.Hide()
            Label3.Hide()
            Label4.Hide()
            Label5.Hide()
            Label6.Hide()
            Label7.Hide()
            Label8.Hide()
            Label10.Hide()
            ListBox1.Hide()
            TextBox9.Hide()
            TextBox10.Hide()
            Label11.Hide()
            Label12.Hide()
            Button4.Hide()
            MsgBox("Invoice not found")

        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged  'only numbers accepted

        Dim txt As String = TextBox1.Text
        Dim pos As Integer = TextBox1.SelectionStart
        Dim c As String
        Dim charsToKeep As String = ""
        Dim removedChars As Integer
        ' Only digits survive, plus CR and LF.
        charsToKeep = "1234567890" & vbCrLf
        For i = 0 To TextBox1.Text.Length - 1
            c = TextBox1.Text.Substring(i, 1)
            If charsToKeep.Contains(c) = False Then 'Char does not belong to the valid chars list
                txt = txt.Replace(c, String.Empty)
                ' removedChars is 1 however many characters were removed, so the caret steps back
                ' one place.
                removedChars = 1
            End If
        Next
        ' Setting Text raises TextChanged again, and that pass finds nothing to remove.
        TextBox1.Text = txt
        TextBox1.Select(pos - removedChars, 0)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click 'commit changes
        Dim infile As String = ""
        Dim invdate As String = Mid(Label10.Text, 15)
        Dim notesy As String = TextBox8.Text.Trim
        Dim DirFile As String
        Dim IErrInfo As String = ""
        If TextBox2.Text = "" Then TextBox2.Text = " "
        If TextBox3.Text = "" Then TextBox3.Text = " "
        If TextBox4.Text = "" Then TextBox4.Text = " "
        If TextBox5.Text = "" Then TextBox5.Text = " "
        If TextBox6.Text = "" Then TextBox6.Text = " "
        If TextBox7.Text = "" Then TextBox7.Text = " "
        If TextBox8.Text = "" Then TextBox8.Text = " "

        Dim filename = My.Settings.newdirect & TextBox1.Text.Trim & "Invoice.txt"

        infile = TextBox1.Text.Trim & "#" & invdate & "#" & TextBox2.Text & "#" & TextBox3.Text & "#" & TextBox4.Text & "#"
        infile = infile & TextBox5.Text & "#" & TextBox6.Text & "#" & TextBox7.Text & "#"
        For i = 0 To ListBox1.Items.Count - 1
            infile = infile & ListBox1.Items(i) & "#"
        Next
        infile = infile & "#*#" & notesy
        'save
        DirFile = SaveTextToFile(infile, filename, IErrInfo)
        MsgBox("Invoice successfully updated - Invoice number: " & TextBox1.Text.Trim, vbExclamation, "Information")
        Close()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click 'printout invoice
        ' The invoice is reloaded from its file first, so the printout shows the saved data and
        ' any unsaved edits on screen are replaced.
        Button1.PerformClick()
        Dim printout As String = "INVOICE   " & TextBox1.Text.Trim() & Environment.NewLine & Environment.NewLine
        printout = printout & Mid(Label10.Text, 15) & Environment.NewLine & "=========" & Environment.NewLine & Environment.NewLine
        printout = printout & TextBox2.Text.Trim() & Environment.NewLine
        printout = printout & TextBox3.Text.Trim() & Environment.NewLine
        printout = printout & TextBox4.Text.Trim() & Environment.NewLine
        printout = printout & TextBox5.Text.Trim() & Environment.NewLine
        printout = printout & TextBox6.Text.Trim() & Environment.NewLine & Environment.NewLine
        printout = printout & "Tel: " & TextBox7.Text.Trim() & Environment.NewLine & Environment.NewLine
        printout = printout & "Order Details Below" & Environment.NewLine & Environment.NewLine
        For i = 0 To ListBox1.Items.Count - 1
            printout = printout & ListBox1.Items(i) & Environment.NewLine
        Next
        printout = printout & Environment.NewLine & "Notes" & Environment.NewLine & Environment.NewLine
        printout = printout & TextBox8.Text.Trim() & Environment.NewLine

        Dim Pdoc As New TextPrint(printout)
        Pdoc.Font = New Font("Arial Narrow", 8.25)
        ' Print sends the document to the default printer without a dialog.
        Pdoc.Print()
        Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click 'add adjustment
        Dim selldecimalok As Decimal = 0
        Dim selldecimalok2 As Decimal = 0
        Dim TotalCost As Decimal = 0
        Dim AdjustCost As String
        Dim value As String
        Dim ORIGIN As Decimal
        Dim AdjDesc As String
        Dim ok As Boolean = True
        AdjDesc = TextBox10.Text.Trim
        AdjustCost = TextBox9.Text.Trim
        'trim and check entered data

        TextBox10.Text = TextBox10.Text.Trim
        TextBox9.Text = TextBox9.Text.Trim
        If TextBox9.Text <> "" And TextBox9.Text.Length > 0 And TextBox10.Text <> "" And TextBox10.Text.Length > 0 Then

            TextBox10.Text = TextBox10.Text.Trim
            TextBox9.Text = TextBox9.Text.Trim
            Dim k As Integer = 0
            Dim part As String = ""
            Dim ADesc As String = ""
            ' The list must hold at least one line, and the last line is taken to be the previous
            ' "ORDER TOTAL COST= " line.
            k = ListBox1.Items.Count - 1
            part = ListBox1.Items(k)
            ' TextBox9 holds the description and TextBox10 the amount, giving "description =
            ' amount", the same shape as the order lines.
            ADesc = TextBox9.Text.Trim & " = " & TextBox10.Text.Trim
            ListBox1.SelectedIndex = k
            value = ListBox1.Items(k)
            ' The amount starts two places after the 0-based index of the first "=", which is the
            ' 1-based position just past it. For "ORDER TOTAL COST= 25.50" the "=" is at index 16,
            ' so Mid starts at 18 and returns " 25.50". TryParse accepts the leading space.
            Dim i As Integer = ((value.IndexOf("=")) + 2)
            AdjustCost = Mid(value, i)
            ' TryParse gives 0 when the text is not a number, so an unreadable total makes ORIGIN
            ' 0 and any refund is refused.
            If (Decimal.TryParse(AdjustCost,
                        selldecimalok)) Then
            End If
            ORIGIN = selldecimalok
            value = ADesc
            i = ((value.IndexOf("=")) + 2)
            AdjustCost = Mid(value, i)
            ' An amount that does not parse, such as "-" alone, becomes 0. It passes the check and
            ' adds nothing to the total.
            If (Decimal.TryParse(AdjustCost,
                        selldecimalok)) Then
            End If
            ' A refund is refused only when it is larger than the current total. With a total of
            ' 25.50, -25.50 is accepted and -30 is not. Positive amounts always pass.
            If selldecimalok * (-1) > ORIGIN Then
                MsgBox("Adjustment refund can't be greater than value of invoice!")
                ok = False

            Else
                ' The old total line must be removed before the sum is taken, or it would be
                ' counted in the new total. Example: lines of 20 and 5.50 with a total of 25.50,
                ' plus "Refund = -10", give a new total of 15.50.
                ListBox1.Items.Remove(ListBox1.SelectedItem)
                ListBox1.Items.Add(ADesc)
                For i = 0 To ListBox1.Items.Count - 1
                    value = ListBox1.Items(i)
                    Dim L As Integer = ((value.IndexOf("=")) + 2)
                    AdjustCost = Mid(value, L)

                    ' Lines whose text after "=" is not a number are skipped rather than failing
                    ' the sum.
                    If (Decimal.TryParse(AdjustCost, selldecimalok2)) Then
                        TotalCost = TotalCost + selldecimalok2
                    End If
                Next
                ' This is written with "=" so the next adjustment can read the total back the same
                ' way.
                ListBox1.Items.Add("ORDER TOTAL COST= " & TotalCost.ToString)
            End If
        Else
            If TextBox9.Text <> "" And TextBox10.Text = "" Then
                MsgBox("Adjustment description entered but no value")
                ok = False
            End If
            If TextBox10.Text <> "" And TextBox9.Text = "" Then
                MsgBox("Adjustment value entered but no description")
                ok = False
            End If
        End If
        ' With both boxes empty, no line is added and ok stays True, so only contact detail edits
        ' are saved.
        If ok = True Then

            Dim infile As String = ""
            ' "Invoice date: " is 14 characters, so the date starts at position 15.
            Dim invdate As String = Mid(Label10.Text, 15)
            Dim notesy As String = TextBox8.Text.Trim
            Dim DirFile As String
            Dim IErrInfo As String = ""
            ' An empty field is stored as a single space, so it is written "# #" rather than "##".
            If TextBox2.Text = "" Then TextBox2.Text = " "
            If TextBox3.Text = "" Then TextBox3.Text = " "
            If TextBox4.Text = "" Then TextBox4.Text = " "
            If TextBox5.Text = "" Then TextBox5.Text = " "
            If TextBox6.Text = "" Then TextBox6.Text = " "
            If TextBox7.Text = "" Then TextBox7.Text = " "
            If TextBox8.Text = "" Then TextBox8.Text = " "

            Dim filename = My.Settings.newdirect & TextBox1.Text.Trim & "Invoice.txt"

            ' The saved layout, which Button1_Click reads back, is
            ' number#date#name#addr1#addr2#addr3#addr4#tel#line#...#line##*#notes. The reader
            ' expects the date to be exactly 10 characters.
            infile = TextBox1.Text.Trim & "#" & invdate & "#" & TextBox2.Text & "#" & TextBox3.Text & "#" & TextBox4.Text & "#"
            infile = infile & TextBox5.Text & "#" & TextBox6.Text & "#" & TextBox7.Text & "#"
            For i = 0 To ListBox1.Items.Count - 1
                infile = infile & ListBox1.Items(i) & "#"
            Next
            infile = infile & "#*#" & notesy
            'save
            DirFile = SaveTextToFile(infile, filename, IErrInfo)
            If IErrInfo = "" Then
                MsgBox("Invoice successfully updated with any adjustment or contact detail changes. Please manually adjust any returned stock if refunded (Opt 3 Main Menu)- Invoice number: " & TextBox1.Text.Trim, vbExclamation, "Information")
            Else
                MsgBox("Error saving invoice - Invoice number: " & TextBox1.Text.Trim & " not updated", vbExclamation, "Information")
            End If
            Close()
        End If
    End Sub

    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs) Handles TextBox9.TextChanged 'sanitise input
        Dim txt As String = TextBox9.Text
        Dim pos As Integer = TextBox9.SelectionStart
        Dim c As String
        Dim charsToRemove As String = ""
        Dim removedChars As Integer
        ' "=" is stripped because the amount is read from after the first "=" in "description =
        ' amount". "#" is stripped because it separates fields in the saved file.
        charsToRemove = "#¦=" 'enter chars to remove in this string

        For i = 0 To TextBox9.Text.Length - 1
            c = TextBox9.Text.Substring(i, 1)
            If charsToRemove.Contains(c) = True Then 'Char belongs to the invalid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox9.Text = txt
        TextBox9.Select(pos - removedChars, 0)
    End Sub

    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs) Handles TextBox10.TextChanged 'sanitise input
        Dim txt As String = TextBox10.Text
        Dim pos As Integer = TextBox10.SelectionStart
        Dim c As String
        Dim charsToKeep As String = ""
        Dim removedChars As Integer
        ' Digits, "-" and "." are kept. Text such as "1-2" still gets through and is treated as 0
        ' by TryParse.
        charsToKeep = "1234567890-." & vbCrLf 'enter valid chars to keep in this string
        For i = 0 To TextBox10.Text.Length - 1
            c = TextBox10.Text.Substring(i, 1)
            If charsToKeep.Contains(c) = False Then 'Char does not belong to the valid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox10.Text = txt
        TextBox10.Select(pos - removedChars, 0)
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged 'sanitise input
        Dim txt As String = TextBox2.Text
        Dim pos As Integer = TextBox2.SelectionStart
        Dim c As String
        Dim charsToRemove As String = ""
        Dim removedChars As Integer
        ' A "#" here would split the field when the record is read back.
        charsToRemove = "#¦=" 'enter chars to remove in this string

        For i = 0 To TextBox2.Text.Length - 1
            c = TextBox2.Text.Substring(i, 1)
            If charsToRemove.Contains(c) = True Then 'Char belongs to the invalid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox2.Text = txt
        TextBox2.Select(pos - removedChars, 0)
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged 'sanitise input
        Dim txt As String = TextBox3.Text
        Dim pos As Integer = TextBox3.SelectionStart
        Dim c As String
        Dim charsToRemove As String = ""
        Dim removedChars As Integer
        charsToRemove = "#¦=" 'enter chars to remove in this string

        For i = 0 To TextBox3.Text.Length - 1
            c = TextBox3.Text.Substring(i, 1)
            If charsToRemove.Contains(c) = True Then 'Char belongs to the invalid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox3.Text = txt
        TextBox3.Select(pos - removedChars, 0)
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged 'sanitise input
        Dim txt As String = TextBox4.Text
        Dim pos As Integer = TextBox4.SelectionStart
        Dim c As String
        Dim charsToRemove As String = ""
        Dim removedChars As Integer
        charsToRemove = "#¦=" 'enter chars to remove in this string

        For i = 0 To TextBox4.Text.Length - 1
            c = TextBox4.Text.Substring(i, 1)
            If charsToRemove.Contains(c) = True Then 'Char belongs to the invalid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox4.Text = txt
        TextBox4.Select(pos - removedChars, 0)
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged 'sanitise input
        Dim txt As String = TextBox5.Text
        Dim pos As Integer = TextBox5.SelectionStart
        Dim c As String
        Dim charsToRemove As String = ""
        Dim removedChars As Integer
        charsToRemove = "#¦=" 'enter chars to remove in this string

        For i = 0 To TextBox5.Text.Length - 1
            c = TextBox5.Text.Substring(i, 1)
            If charsToRemove.Contains(c) = True Then 'Char belongs to the invalid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox5.Text = txt
        TextBox5.Select(pos - removedChars, 0)
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged 'sanitise input
        Dim txt As String = TextBox6.Text
        Dim pos As Integer = TextBox6.SelectionStart
        Dim c As String
        Dim charsToRemove As String = ""
        Dim removedChars As Integer
        charsToRemove = "#¦=" 'enter chars to remove in this string

        For i = 0 To TextBox6.Text.Length - 1
            c = TextBox6.Text.Substring(i, 1)
            If charsToRemove.Contains(c) = True Then 'Char belongs to the invalid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox6.Text = txt
        TextBox6.Select(pos - removedChars, 0)
    End Sub

    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged 'sanitise input
        Dim txt As String = TextBox7.Text
        Dim pos As Integer = TextBox7.SelectionStart
        Dim c As String
        Dim charsToRemove As String = ""
        Dim removedChars As Integer
        charsToRemove = "#¦=" 'enter chars to remove in this string

        For i = 0 To TextBox7.Text.Length - 1
            c = TextBox7.Text.Substring(i, 1)
            If charsToRemove.Contains(c) = True Then 'Char belongs to the invalid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox7.Text = txt
        TextBox7.Select(pos - removedChars, 0)
    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs) Handles TextBox8.TextChanged 'sanitise
        Dim txt As String = TextBox8.Text
        Dim pos As Integer = TextBox8.SelectionStart
        Dim c As String
        Dim charsToRemove As String = ""
        Dim removedChars As Integer
        charsToRemove = "#¦=" 'enter chars to remove in this string

        For i = 0 To TextBox8.Text.Length - 1
            c = TextBox8.Text.Substring(i, 1)
            If charsToRemove.Contains(c) = True Then 'Char belongs to the invalid chars list
                txt = txt.Replace(c, String.Empty)
                removedChars = 1
            End If
        Next
        TextBox8.Text = txt
        TextBox8.Select(pos - removedChars, 0)
    End Sub

    ''' <summary>
    ''' Prints a plain string over as many pages as it needs, keeping its place in intCharPos
    ''' between PrintPage calls.
    ''' </summary>
    Public Class TextPrint
        Inherits PrintDocument

        Private fntPrintFont As Drawing.Font
        Private strText As String

        Public Sub New(ByVal Text As String)

            strText = Text

        End Sub

        ' Description:
        '     Gets or set the text to be printed.
        Public Property Text() As String
            Get
                Return strText
            End Get
            Set(ByVal Value As String)

                strText = Value

            End Set
        End Property

        ' Description:
        '     Raises the System.Drawing.Printing.PrintDocument.BeginPrint event. It is called
        '     after the Overload:System.Drawing.Printing.PrintDocument.Print method is called
        '     and before the first page of the document prints.

        Protected Overrides Sub OnBeginPrint(ByVal ev As Printing.PrintEventArgs)

            MyBase.OnBeginPrint(ev)

            'If the font isn't set the default is used
            If fntPrintFont Is Nothing Then

                ' OnPrintPage uses Font.Height, so it relies on this default when no font was set.
                ' BeginPrint is raised before the first page.
                fntPrintFont = New Drawing.Font("Arial Narrow", 8.25)

            End If

        End Sub

        ' Description:
        '     Gets or sets the font used to print the text.
        Public Property Font() As Drawing.Font
            Get
                Return fntPrintFont
            End Get
            Set(ByVal Value As Drawing.Font)

                fntPrintFont = Value

            End Set
        End Property

        Private intCharPos As Integer ' This keeps track of where we are in the string.

        ' Description:
        '     Raises the System.Drawing.Printing.PrintDocument.PrintPage event. It is called
        '     before a page prints.

        Protected Overrides Sub OnPrintPage(ByVal ev As Printing.PrintPageEventArgs)

            MyBase.OnPrintPage(ev)

            ' We want to know the size of the paper we are printing on
            ' and we need to take margins into account.
            Dim intPaperHeight, intPaperWidth As Integer
            Dim pgs As PageSettings = Me.DefaultPageSettings
            ' Paper size and margins are in hundredths of an inch.
            intPaperHeight = pgs.PaperSize.Height - (pgs.Margins.Top + pgs.Margins.Bottom)
            intPaperWidth = pgs.PaperSize.Width - (pgs.Margins.Left + pgs.Margins.Right)
            Dim intLeftMargin As Integer = pgs.Margins.Left
            Dim intTopMargin As Integer = pgs.Margins.Top
            pgs = Nothing

            ' Change the intpaperheight / intpaperwidth values to properly print in 
            ' landscape mode, don't do anything if you are not using landscape.
            If Me.DefaultPageSettings.Landscape = True Then

                ' PaperSize gives portrait width and height, so the two are swapped for landscape.
                Dim intTemp As Integer = intPaperHeight
                intPaperHeight = intPaperWidth
                intPaperWidth = intTemp

            End If

            ' Find out how many lines can be placed on the paper
            Dim intPageLines As Integer = CInt(intPaperHeight / Font.Height)

            Dim rectPrintingArea As RectangleF = New RectangleF(intLeftMargin, intTopMargin, intPaperWidth, intPaperHeight)

            ' This will store the size of the stuff we place on the page.
            Dim intLengthOfString As Integer
            Dim intNumLines As Integer

            ' We need to know how many chars we print so intCharPos is incremented by this number.
            Dim sfmt As StringFormat = New StringFormat(StringFormatFlags.LineLimit)

            ' MeasureString takes a RectangleF and outputs how many chars and lines it can fit in that space.
            ev.Graphics.MeasureString(Mid(strText, intCharPos + 1), Font, New SizeF(intPaperWidth, intPaperHeight), sfmt, intLengthOfString, intNumLines)

            ev.Graphics.DrawString(Mid(strText, intCharPos + 1), Font, Brushes.Black, rectPrintingArea, sfmt)

            ' intCharPos should advance to the end of the text placed on the page and since intCharPos is 
            ' 0 based and PrintChar is the number of displayed characters (i.e. 1 based)
            ' it will be advanced to the next un-displayed character.
            intCharPos += intLengthOfString

            ' If there are more characters to be displayed we set HasMorePages to True (which
            ' triggers this sub again). We keep printing pages until we have displayed everything.
            If intCharPos < Text.Length Then

                ev.HasMorePages = True

                ' If not we reset toggles and ready the class for next use.
            Else

                ev.HasMorePages = False
                intCharPos = 0

            End If

        End Sub

        ''' <summary>
        ''' Mid needs a start position of at least 1 and a start of 0 throws, so the first page uses
        ''' 1.
        ''' </summary>
        Public Function UpgradeZeros(ByVal Input As Integer) As Integer

            If Input = 0 Then

                Return 1

            Else

                Return Input

            End If

        End Function

    End Class

End Class
