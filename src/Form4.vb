Imports System.IO

Public Class Form4

    Public Function GetFileContents _
     (ByVal FullPath As String, Optional ByRef ErrInfo As String = "") _
     As String

        ' *************************************************
        '
        ' Return the contents of a text file as a single string,
        ' or return "" with an error message in ErrInfo.
        '
        ' *************************************************

        Try

            Dim strContents As String
            Dim objReader As StreamReader
            ' StreamReader picks the encoding from a byte order mark and otherwise reads UTF-8,
            ' which matters for the "¦" separators counted later.
            objReader = New StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()

            Return strContents

        Catch Ex As Exception

            ' After this the function ends without a Return, so it yields Nothing, which VB's =
            ' operator treats as equal to "". ErrInfo is untouched on success, so callers start it
            ' at "" and treat any other value as failure.
            ErrInfo = Ex.Message

        End Try

    End Function


    ''' <summary>
    ''' Returns False on any exception from opening or writing the file, with its message in
    ''' ErrInfo.
    ''' </summary>
    Function SaveTextToFile( _
     ByVal strData As String, _
     ByVal FullPath As String, _
     Optional ByRef ErrInfo As String = "") _
     As Boolean

        Dim bAns As Boolean = False
        Dim objWriter As StreamWriter
        Try
            ' A StreamWriter opened with only a path creates the file or overwrites it, so strData
            ' replaces the whole previous contents.
            objWriter = New StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            ' bAns becomes True only after Close has flushed the text, so a failure while writing
            ' or closing still returns False.
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function
    Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        jtsearch = False

        Dim fromfile As String = ""
        Dim errfromfile As String = ""

        'This form will create a new warehouse restock order

        Me.WindowState = FormWindowState.Maximized
        ' An order counts as active only when ReplenOrder.txt reads without error and is not
        ' empty. A True morestock lets the list be built even then.
        fromfile = GetFileContents(My.Settings.newdirect & "ReplenOrder.txt", errfromfile)
        If errfromfile <> "" Or fromfile = "" Or morestock = True Then
            Call poplistbox1()
        Else
            MsgBox("There is already an active existing stock order not complete(stock not marked as all received) please add to that using option '7' off main menu", vbOKOnly, )
            Me.Close()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim selstock As String = ""
        Dim u As Integer = 0
        Dim already As Boolean = False
        If morestock = True And ListBox1.SelectedIndex > -1 Then
            ' For stock levels of one to eight characters, the padding added in poplistbox1 makes
            ' the level at least 12 characters wide, so position 9 is a space and trimming drops
            ' the level. Example: level "7" is followed by 14 spaces, which leaves "AB12 -:-
            ' Widget ... Replenish cost:-3.50".
            selstock = Mid(ListBox1.SelectedItem, 9).Trim()

            Dim i As Integer = selstock.IndexOf("Replenish cost:-")

            ' Only the text before "Replenish cost:-" is kept, so selstock becomes the "code -:-
            ' description" part that is compared with mystockalready.
            selstock = Mid(selstock, 1, i).Trim()

            ' All 9001 slots are scanned with no early exit, and a match in any slot blocks the
            ' item.
            For u = 0 To 9000
                If selstock = mystockalready(u) Then
                    already = True
                End If
            Next


        End If


        ' When morestock is False the check above is skipped and already stays False, so only the
        ' duplicate test below applies.
        If ListBox1.SelectedIndex > -1 And already = False Then
            If ListBox2.Items.Contains(ListBox1.SelectedItem) Then Exit Sub
            ListBox2.Items.Add(ListBox1.SelectedItem)
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds ListBox1 from stock.txt and writes the full line for record n into
    ''' my_unreadablelist(n - 1). If the read fails, or the file has four characters or fewer, it
    ''' shows a message and closes the form.
    ''' </summary>
    Public Sub poplistbox1()
        ListBox1.Items.Clear()
        Dim tempparam As Integer = 1
        Dim templine As String = ""

        Dim errfromfile As String = ""


        templine = GetFileContents(My.Settings.newdirect & "stock.txt", errfromfile)
        If errfromfile = "" AndAlso templine.Length > 4 Then

            Dim reststock As String = ""
            Dim endstock As String = ""

            Dim posrep As Integer = 0
            Dim lenrep As Integer = 0
            Dim hashtemp As String = ""

            reststock = templine
            ' Records are separated by "¦" and fields end in "#", in the order code, description,
            ' stock level, replenish cost, sell price, location. The records are counted in the
            ' file, and each record needs all six "#" endings; otherwise IndexOf returns -1 and Mid
            ' raises an exception on the negative length.
            For counter = 1 To templine.Where(Function(c) c = "¦"c).Count
                ' IndexOf is zero-based and Mid is one-based, so adding 2 starts just past the
                ' "¦". The posrep = 0 branch gives the same 2. Each pass uses up one separator,
                ' because reststock is cut down to the last field before the next search.
                posrep = reststock.IndexOf("¦")
                If posrep = 0 Then
                    posrep = 2
                Else
                    posrep = posrep + 2
                End If
                reststock = Mid(reststock, posrep)

                posrep = 1

                lenrep = reststock.IndexOf("#")

                hashtemp = Mid(reststock, posrep, lenrep - posrep + 1)
                If hashtemp.Length = 0 Or hashtemp = " " Or hashtemp = "" Or hashtemp = "  " Then
                    hashtemp = "No stock code   "
                End If

                endstock = hashtemp

                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)

                endstock = endstock & " -:-  " & hashtemp

                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)
                ' Pads the stock level so the codes line up. Lengths 1 to 4 get 14, 11, 10 and 8
                ' spaces, longer levels get 6, and an empty level gets none; "12", for example,
                ' becomes 13 characters.
                tempparam = hashtemp.Length
                If tempparam = 1 Then hashtemp = hashtemp + "              "
                If tempparam = 2 Then hashtemp = hashtemp + "           "
                If tempparam = 3 Then hashtemp = hashtemp + "          "
                If tempparam = 4 Then hashtemp = hashtemp + "        "
                If tempparam > 4 Then hashtemp = hashtemp + "      "

                If tempparam > 5 Then
                    hashtemp = hashtemp
                End If

                ' The padded level goes in front, so every listed line starts with the stock
                ' level.
                endstock = hashtemp + endstock


                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)
                endstock = endstock & "---       Replenish cost:-" & hashtemp & " "


                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)

                ' templine is copied before sell price and location are appended, so ListBox1
                ' shows only level, code, description and replenish cost.
                templine = endstock

                endstock = endstock & "       Sell at:-" & hashtemp & " "


                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)

                endstock = endstock & "    LOCATED AT:-" & hashtemp
                ' "---" becomes four spaces only in the displayed copy. The stored line in
                ' my_unreadablelist keeps both "-:-" and "---".
                templine = templine.Replace("---", "    ")
                ' Index counter - 1 matches the position of this record's ListBox1 item, which is
                ' added below.
                my_unreadablelist(counter - 1) = endstock

                endstock = endstock.Replace("-:-", "    ")

                endstock = endstock.Replace("---", "    ")
                ListBox1.Items.Add(templine)
            Next
        Else
            MsgBox("No stock found!")
            Me.Close()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Form5 is filled before the count check, so when ListBox2 is empty it is simply left
        ' unshown.
        Dim sec_form As Form5 = New Form5()
        For i = 0 To ListBox2.Items.Count - 1
            sec_form.ListBox1.Items.Add(ListBox2.Items(i))
        Next
        'button 2 takes user to form5, make sure at least one creates an order
        If ListBox2.Items.Count > 0 Then
            ' This form closes before Form5 is shown modally.
            Me.Close()
            sec_form.ShowDialog()
        Else
            MsgBox("No Items selected")
            Exit Sub
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim number_required As Integer
        refreshbut3list = False


        ' This routine is launched when user inputs a stock level
        ' or any level to enter on list all low stock below this level

        If TextBox3.Text.Length > 7 Then
            MsgBox("Too many chars entered to search for - please shorten search")
        Else
            If Integer.TryParse(TextBox3.Text, number_required) Then
                ' but3_once clears ListBox1 and resets co on each call, so the second call
                ' rebuilds the same list, and co reports only the matches of that last pass.
                but3_once()
                but3_once()
                MsgBox(co.ToString & " record(s) found for search")
            Else
                MsgBox("Must be numeric and less than 8 digits")
                Exit Sub

            End If
        End If


    End Sub

    ''' <summary>
    ''' Re-parses stock.txt the same way as poplistbox1 but keeps only records whose stock level is
    ''' below the number in TextBox3. Match k goes to ListBox1 item k and my_unreadablelist(k), and
    ''' co counts the matches.
    ''' </summary>
    Private Sub but3_once()

        Dim number_required As Integer
        Dim number_of_current_stock As Integer
        co = 0
        number_of_current_stock = 999999

        ListBox1.Items.Clear()   ' empty listbox

        Dim tempparam As Integer = 1
        Dim templine As String = ""
        Dim stocklevel As String = ""

        Dim fromfile As String = ""
        Dim errfromfile As String = ""


        fromfile = GetFileContents(My.Settings.newdirect & "stock.txt", errfromfile)
        If errfromfile = "" AndAlso fromfile.Length > 4 Then

            Dim reststock As String = ""
            Dim endstock As String = ""
            Dim unreadablepart As String = ""

            Dim posrep As Integer = 0
            Dim lenrep As Integer = 0
            Dim hashtemp As String = ""

            reststock = fromfile
            For counter = 1 To fromfile.Where(Function(c) c = "¦"c).Count
                posrep = reststock.IndexOf("¦")
                If posrep = 0 Then
                    posrep = 2
                Else
                    posrep = posrep + 2
                End If
                reststock = Mid(reststock, posrep)

                posrep = 1

                lenrep = reststock.IndexOf("#")

                hashtemp = Mid(reststock, posrep, lenrep - posrep + 1)
                ' Unlike poplistbox1, only an empty code gets the placeholder here; codes of one
                ' or two spaces are kept as they are.
                If hashtemp.Length = 0 Then
                    hashtemp = "No stock code   "
                End If

                endstock = hashtemp

                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)

                endstock = endstock & " -:-  " & hashtemp

                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)
                tempparam = hashtemp.Length
                If tempparam = 1 Then hashtemp = hashtemp + "              "
                If tempparam = 2 Then hashtemp = hashtemp + "           "
                If tempparam = 3 Then hashtemp = hashtemp + "          "
                If tempparam = 4 Then hashtemp = hashtemp + "        "
                If tempparam > 4 Then hashtemp = hashtemp + "      "
                If tempparam > 5 Then
                    hashtemp = hashtemp
                End If

                ' The padded level is saved for the numeric comparison below.
                stocklevel = hashtemp
                endstock = hashtemp + endstock


                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)
                endstock = endstock & "---       Replenish cost:-" & hashtemp & " "


                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)

                templine = endstock

                endstock = endstock & "       Sell at:-" & hashtemp & " "


                posrep = lenrep + 2
                hashtemp = Mid(reststock, posrep)
                reststock = hashtemp
                lenrep = hashtemp.IndexOf("#")
                hashtemp = Mid(hashtemp, 1, lenrep)

                endstock = endstock & "    LOCATED AT:-" & hashtemp

                ' unreadablepart keeps the full line with sell price and location, and it is
                ' stored only for matching records.
                unreadablepart = endstock
                templine = templine.Replace("---", "    ")

                endstock = endstock.Replace("-:-", "    ")
                endstock = endstock.Replace("---", "    ")
                hashtemp = endstock
                hashtemp = hashtemp.Replace("LOCATED AT:-", "            ")
                hashtemp = hashtemp.Replace("Sell at:-", "         ")
                hashtemp = hashtemp.Replace("Replenish cost:-", "                ")
                hashtemp = hashtemp.Replace("LOCATED AT:-", "            ")


                ' stocklevel is the padded stock level, and only its first seven characters are
                ' parsed. Integer.TryParse sets the result to 0 on failure, so a non-numeric level
                ' counts as 0 and is listed for any positive search value.
                stocklevel = stocklevel.Trim

                If Integer.TryParse(Mid(stocklevel, 1, 7), number_of_current_stock) Then
                Else
                End If


                ' The search value is parsed again for each record. Button3 has already checked it
                ' before calling here.
                If Integer.TryParse(TextBox3.Text, number_required) Then
                Else
                End If


                ' The test is strict. With a search of 10, a level of 7 is listed and a level of
                ' 10 is not.
                If (number_of_current_stock < number_required) Then
                    ListBox1.Items.Add(templine)
                    my_unreadablelist(co) = unreadablepart
                    co = co + 1

                End If

            Next
        Else
            MsgBox("No stock found!")
            Me.Close()
        End If

        ' jtsearch ends True after a search unless TextBox3 is empty.
        jtsearch = True
        If TextBox3.Text = "" Or TextBox3.Text.Length = 0 Then jtsearch = False ' in case user hits button x times without text


    End Sub


    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub
End Class
