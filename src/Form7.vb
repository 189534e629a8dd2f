' Builds a stock-picking screen from the stock.txt file in the My.Settings.newdirect folder and
' turns the user's picks into a priced order. poplistbox1 splits the file into records and fields
' and fills ListBox1 with one formatted text line per record. Button1 copies the picked line into
' ListBox2 with a quantity of 1 and its cost, Button2 rewrites the quantity and cost of the picked
' order line, and Button3 totals the costs into a Form8 list. All of these find values by fixed
' positions and markers in the line text ("Unit Price:-", "No. Ordered: ", "="), so changing the
' line layout in one place breaks the others.
Imports System.IO
Public Class Form7
    ''' <summary>
    ''' Reads the whole file as one string. On any exception the message goes into ErrInfo and the
    ''' function ends without a Return, so the caller gets Nothing and must check ErrInfo first.
    ''' </summary>
    Public Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        Dim strContents As String
        Dim objReader As StreamReader

        Try
            objReader = New StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch ex As Exception
            ErrInfo = ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when opening, writing and closing all succeed; on an exception ErrInfo
    ''' gets the message and the result stays False.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As StreamWriter
        Try
            ' This StreamWriter constructor creates the file or replaces any existing content
            ' rather than appending.
            objWriter = New StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function
    Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        jtsearch = False

        Me.WindowState = FormWindowState.Maximized
        ' If no stock can be read, poplistbox1 shows a message and closes the form while it is
        ' still loading.
        poplistbox1()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim numberinstock As Integer = 0
        Dim preceedingtext As String = ""
        Dim posofunitprice As Integer = 0
        Dim pricetext As String = ""
        Dim numberordered As Integer
        Dim orderedcost As Decimal = 0.0
        Dim unitprice As Decimal = 0.0

        If ListBox1.SelectedIndex = -1 Then
            MsgBox("You must pick a stock item in the above list")
        End If

        If ListBox1.SelectedIndex > -1 Then

            ' get number in stock
            If Integer.TryParse(Mid(ListBox1.SelectedItem, 1, 8), numberinstock) Then

            End If
            ' A failed parse leaves numberinstock at 0, so a line whose first 8 characters are not
            ' a number counts as out of stock.
            If numberinstock < 1 Then

                MsgBox("Item cannot be picked as it is out of stock")
            Else
                ' The quantity marker and the trailing "=" are the anchors Button2 and Button3
                ' later search for.
                preceedingtext = ListBox1.SelectedItem & "        No. Ordered: 1" & "     ="
                ' 1 default (later read text box)
                numberordered = 1

                ' IndexOf is 0-based and "Unit Price:-" is 12 characters long, so adding 13 gives
                ' the 1-based Mid position of the first price character.
                posofunitprice = preceedingtext.IndexOf("Unit Price:-") + 13

                ' Eight characters are taken; Decimal.TryParse accepts trailing spaces, so a price
                ' "2.50" followed by padding parses as 2.50, giving a cost of 1 × 2.50 = 2.50. A
                ' failed parse leaves the cost at 0.
                pricetext = Mid(preceedingtext, posofunitprice, 8)
                If Decimal.TryParse(pricetext, unitprice) Then
                    orderedcost = numberordered * unitprice
                End If
                preceedingtext = preceedingtext + orderedcost.ToString
                ' The check compares the whole line, so it only blocks a second copy that still
                ' reads quantity 1; a line whose quantity Button2 has changed no longer matches.
                If ListBox2.Items.Contains(preceedingtext) Then

                Else

                    ListBox2.Items.Add(preceedingtext)
                End If
            End If

        End If
    End Sub
    Sub poplistbox1()
        ListBox1.Items.Clear()
        Dim count1 As Integer = 1
        Dim preceedingtext As String = ""
        Dim rowstart As String = ""
        Dim fullline As String
        Dim stocktext As String = ""
        Dim myerrorbox As String = ""
        Dim field As String = ""

        ' The folder setting is joined directly to the file name, so it needs its own trailing
        ' separator.
        stocktext = GetFileContents(My.Settings.newdirect + "stock.txt", myerrorbox)

        ' STOCK ITEM DISPLAY AS FULL TEXT BOXES
        If myerrorbox = "" AndAlso stocktext.Length > 4 Then
            Dim arrowposition As Integer
            Dim posofnextbit As Integer
            Dim rawlinefromfile As String = ""
            rawlinefromfile = stocktext
            ' The number of records read is the number of "¦" in the file, so a setting that has
            ' fallen out of step with the file cannot run past its end.
            For x = 1 To stocktext.Where(Function(c) c = "¦"c).Count

                arrowposition = rawlinefromfile.IndexOf("¦")
                ' Both branches give the 0-based index plus 2, the 1-based Mid position just after
                ' the "¦", so rawlinefromfile then starts at the record's first field.
                If arrowposition = 0 Then arrowposition = 2 Else arrowposition = arrowposition + 2
                rawlinefromfile = Mid(rawlinefromfile, arrowposition)
                arrowposition = 1
                ' Each of the six fields must be followed by "#"; a missing one makes IndexOf
                ' return -1 and the later Mid length negative, which throws.
                posofnextbit = rawlinefromfile.IndexOf("#")  ' hash search

                ' check replacement for codenum
                field = Mid(rawlinefromfile, arrowposition, posofnextbit - arrowposition + 1)
                ' A blank stock code is replaced by fixed text so the line still has its code
                ' column.
                If field.Length = 0 Or field = " " Or field = "" Or field = "  " Then
                    field = "No stock code   "
                End If

                fullline = field
                arrowposition = posofnextbit + 2
                ' Adding 2 to the 0-based "#" index gives the 1-based position after it, dropping
                ' the field just read; every later field is read the same way.
                field = Mid(rawlinefromfile, arrowposition)
                rawlinefromfile = field

                ' get abb
                posofnextbit = field.IndexOf("#")  ' hash search
                field = Mid(field, 1, posofnextbit)

                ' first part display = abb + *** the hash search : get the rest of the record for display in this part of line.


                fullline = fullline + " -:-  " + field

                ' get location into rowstart preceeded by str with code num
                arrowposition = posofnextbit + 2
                field = Mid(rawlinefromfile, arrowposition)

                rawlinefromfile = field
                posofnextbit = field.IndexOf("#")  ' hash search
                field = Mid(field, 1, posofnextbit)

                ' This third field is the number in stock, which Button1 and Button2 read from the
                ' start of the line, so its padding keeps that number inside the first 7 or 8
                ' characters.
                count1 = field.Length
                ' run multiple times with length of description to get right gap before code+- 

                ' just do 4 versions (will deal with all descriptions really)

                If count1 = 1 Then
                    field = field + "              "
                End If
                If count1 = 2 Then
                    field = field + "           "
                End If
                If count1 = 3 Then
                    field = field + "          "
                End If
                If count1 = 4 Then
                    field = field + "        "
                End If
                If count1 > 4 Then
                    field = field + "      "
                End If
                If count1 > 5 Then
                    field = field & ""
                End If

                ' Putting the stock count first gives lines of the form "12" + 11 spaces + code +
                ' " -:-  " + abbreviation.
                fullline = field + fullline
                rowstart = fullline

                arrowposition = posofnextbit + 2
                field = Mid(rawlinefromfile, arrowposition)
                rawlinefromfile = field
                posofnextbit = field.IndexOf("#")  ' hash search
                ' get purchase price at stock item in field
                field = Mid(field, 1, posofnextbit)
                ' fullline keeps both prices and the location with its own markers; only the
                ' shorter preceedingtext reaches the list box.
                fullline = fullline + "---       Replenish cost:-" + field + " "


                ' get selling price in stock  itme in field
                arrowposition = posofnextbit + 2
                field = Mid(rawlinefromfile, arrowposition)
                rawlinefromfile = field
                posofnextbit = field.IndexOf("#")  ' hash search
                field = Mid(field, 1, posofnextbit)
                fullline = fullline + "       Sell at:-" + field + " "
                ' The selling price is the one written after the "Unit Price:-" marker that the
                ' order buttons parse.
                preceedingtext = preceedingtext + "    Unit Price:-" + field + " "

                arrowposition = posofnextbit + 2
                field = Mid(rawlinefromfile, arrowposition)
                rawlinefromfile = field
                posofnextbit = field.IndexOf("#")  ' hash search
                field = Mid(field, 1, posofnextbit)
                fullline = fullline + "    LOCATED AT:-" + field
                preceedingtext = "  Loc:" + field.Trim + "  " + preceedingtext
                preceedingtext = rowstart + preceedingtext

                ' " -:-  " becomes "  Desc:  ", so a ListBox1 line reads count, code, "Desc:",
                ' abbreviation, "Loc:" with the trimmed location, then "Unit Price:-" with the
                ' price.
                preceedingtext = preceedingtext.Replace("-:-", " Desc:")

                ' POPULATION FULL TEXT AS NOT YET MISSED OUT DESCRIPTION IN COLUMN ONE
                my_unreadablelist(x - 1) = fullline
                ' my_unreadablelist has already been given fullline with its "-:-" and "---"
                ' markers, at the zero-based index x - 1.
                fullline = fullline.Replace("-:-", "    ")
                fullline = fullline.Replace("---", "    ")
                ListBox1.Items.Add(preceedingtext)

                ' Both strings are cleared because each record's line is built up by
                ' concatenation.
                preceedingtext = ""
                rowstart = ""

            Next
        Else

            MsgBox("No stock found!")

            Me.Close()
            Exit Sub
        End If
    End Sub


    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim numberinstock As Integer = 0
        Dim preceedingtext As String
        Dim posofunitprice As Integer
        Dim pricetext As String
        Dim numberordered As Integer
        Dim orderedcost As Decimal = 0.0
        Dim unitprice As Decimal = 0.0
        Dim inserthere As Integer
        Dim numbertext As String = ""
        Dim posofnumordered As Integer = -1

        If ListBox2.SelectedIndex = -1 Then
            MsgBox("You must pick an added item from customer order in list on right above")
        End If
        If TextBox1.Text = "" Then

        Else
            ' EVALUATION ORDER IS NOT IMPORTANT WITHIN 6 CHARACTER TEXT BOX
            ' BUT AT LEAST LETS USE DEFAULT VALUE OF 1 IN THE TEXT (NO LIMIT IF MORE RESULTS IN QUANTITY ZERO FOR CURRENT STOCK ITEM)

            TextBox1.Text = TextBox1.Text.Trim
            ' The trimmed entry may have at most 6 characters.
            If TextBox1.Text.Length < 7 Then
                If ListBox2.SelectedIndex > -1 Then
                    ' IndexOf returns the first line with equal text, so the line is put back at
                    ' that index after it is replaced.
                    inserthere = ListBox2.Items.IndexOf(ListBox2.SelectedItem)
                    posofunitprice = ListBox2.SelectedIndex
                    preceedingtext = ListBox2.SelectedItem
                    ' If parsing fails, numberordered stays 0 and numbertext stays empty.
                    If Integer.TryParse(TextBox1.Text, numberordered) Then
                        numbertext = numberordered.ToString
                        numbertext = numbertext.Trim
                    End If
                    ' Seven characters of the order line hold the stock count that poplistbox1
                    ' padded at the front.
                    If Integer.TryParse(Mid(ListBox2.SelectedItem, 1, 7), numberinstock) Then
                        If numberordered > numberinstock Then
                            MsgBox("Cannot proceed - Ordering " + numbertext + " exceeds " & numberinstock & " available in stock")
                        Else
                            ' Everything from the old quantity marker onward is cut off and
                            ' rebuilt, so repeated edits do not stack quantities or costs.
                            posofnumordered = preceedingtext.IndexOf("        No. Ordered: ")
                            If posofnumordered > -1 Then preceedingtext = Mid(preceedingtext, 1, posofnumordered)
                            preceedingtext = preceedingtext + "        No. Ordered: " + numbertext + "     ="

                            posofunitprice = preceedingtext.IndexOf("Unit Price:-") + 13


                            ' For example, with 12 in stock, an entry of 3 and a price of 2.50,
                            ' the line ends "No. Ordered: 3     =7.50"; an entry of 0 is allowed
                            ' and costs 0.
                            pricetext = Mid(preceedingtext, posofunitprice, 8)
                            If Decimal.TryParse(pricetext, unitprice) Then
                                orderedcost = numberordered * unitprice
                            End If

                            preceedingtext = preceedingtext + orderedcost.ToString
                            ' The old line is removed before the new one is inserted, so ListBox2
                            ' keeps the same number of lines and their order.
                            ListBox2.Items.Remove(ListBox2.SelectedItem)
                            ListBox2.Items.Insert(inserthere, preceedingtext)
                        End If
                    End If
                End If

            Else

                MsgBox("Too many chars entered. Max 6 characters")
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim myfm8 As Form8
        myfm8 = New Form8
        Dim poscost As Integer = 0

        Dim mycost As Decimal = 0.0
        Dim myordercost As Decimal = 0.0
        Dim mycostasstring As String
        Dim orderline As String


        For k = 0 To ListBox2.Items.Count - 1
            ' Mid from position 8 drops the first 7 characters, the stock-count column, before the
            ' line is shown on Form8.
            orderline = Mid(ListBox2.Items.Item(k), 8)
            orderline = orderline.Trim

            myfm8.ListBox1.Items.Add(orderline)
            ' The cost is whatever follows the first "=" in the line: its 0-based index plus 2 is
            ' the 1-based position after it, and text that does not parse adds nothing to the
            ' total.
            poscost = orderline.IndexOf("=") + 2
            mycostasstring = Mid(orderline, poscost)
            If Decimal.TryParse(mycostasstring, mycost) Then
                myordercost = myordercost + mycost
            End If

        Next k
        myfm8.ListBox1.Items.Add("ORDER TOTAL COST= " + myordercost.ToString)
        ' Form8 is filled either way but only shown, modally, when the order has lines; this form
        ' closes after Form8 is dismissed.
        If ListBox2.Items.Count > 0 Then
            myfm8.ShowDialog()
            Me.Close()
        Else
            MsgBox("No Items were selected for the order!")
        End If

    End Sub

    ''' <summary>
    ''' Removes every character other than digits, carriage return and line feed; Replace drops all
    ''' copies of a bad character at once.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim finalString As String = TextBox1.Text
        Dim currentCursorPosition As Integer = Me.TextBox1.SelectionStart ' Save cursor position
        Dim length As Integer = 0 'length of removed string
        Dim thecharacter As String
        Dim validCharacters As String = "1234567890" & vbCrLf
        For i As Integer = 0 To TextBox1.Text.Length - 1
            ' getting our letter
            thecharacter = TextBox1.Text.Substring(i, 1)
            ' check validity of Character
            If validCharacters.Contains(thecharacter) = False Then
                ' cutting letter away from finalString
                finalString = finalString.Replace(thecharacter, String.Empty)
                ' The cursor goes back one place however many characters were removed, so typing
                ' "12a" with the cursor at 3 leaves "12" with the cursor at 2.
                length = 1

            End If
        Next i
        ' writing text to textbox
        TextBox1.Text = finalString

        ' moving cursor to proper position
        Me.TextBox1.Select(currentCursorPosition - length, 0)
    End Sub
End Class
