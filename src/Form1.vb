Imports System.Drawing.Printing

Public Class Form1
    Function GetFileContents(FullPath As String,
   Optional ByRef ErrInfo As String = "") As String

        ' --------------------------------------------------
        ' NOTES:
        '       source textfile

        '       target returned contents

        ' --------------------------------------------------

        Dim strContents As String
        Dim objReader As IO.StreamReader

        Try

            ' On any error, the function returns Nothing and puts the message in ErrInfo. Callers
            ' test ErrInfo, not the result.
            objReader = New IO.StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            ErrInfo = Ex.Message

        End Try
    End Function

    ''' <summary>
    ''' Returns True only if the file was written. On failure ErrInfo gets the error message.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String,
 ByVal FullPath As String,
   Optional ByRef ErrInfo As String = "") _
   As Boolean
        Dim bAns As Boolean = False

        Try
            ' This constructor overwrites the file instead of appending, so callers pass the old
            ' contents plus the new records. StreamReader and StreamWriter both default to UTF-8,
            ' which lets ¦ read back the same way it was written. Using closes the file even when
            ' the write fails.
            Using objWriter As New IO.StreamWriter(FullPath)
                objWriter.Write(strData)
            End Using
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try

        Return bAns
    End Function

    Public Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Maximise the form ...............
        Me.WindowState = FormWindowState.Maximized

        Dim iCount As Integer

        ' Add empty lines upto 35 to list views - textboxes
        For iCount = 1 To 35
            ' 35 line breaks leave 36 lines, the last one empty. This is why Lines.Count - 1 is
            ' treated as the row count elsewhere.
            Me.TextBox2.Text = Me.TextBox2.Text + vbCrLf
            Me.TextBox3.Text = Me.TextBox3.Text + "0" + vbCrLf
            Me.TextBox4.Text = Me.TextBox4.Text + "0.00" + vbCrLf
            Me.TextBox5.Text = Me.TextBox5.Text + "0.00" + vbCrLf
            ' These hints are real text in the box. Unless the user clears them, they are saved as
            ' the shelf location of any row that has a description.
            Me.TextBox6.Text = Me.TextBox6.Text + "e.g. A" + iCount.ToString() + vbCrLf

        Next

        ' Open file and read all stock in

        ' open file to read it ...
        Dim Contents As String = ""  ' save file contents to this

        Dim strErrInfo As String = ""
        Dim strErrInfo2 As String = ""

        ' newdirect is joined directly to the file name, so it must end with a path separator.
        Contents = GetFileContents(My.Settings.newdirect & "stock.txt", strErrInfo)

        If strErrInfo = "" Then
            Debug.WriteLine("File Contents: " & Contents)
            ' The contents just read are written straight back. A read failure only shows a
            ' message and the form stays open.
            strErrInfo2 = SaveTextToFile(Contents, My.Settings.newdirect & "stock.txt", strErrInfo)

        Else
            MsgBox("Error reading file stock.txt - check it exists and not been deleted")
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Open file and read all stock in

        ' open file to read it ...
        Dim Contents As String  ' save file contents to this

        Dim strErrInfo As String = ""
        Dim strErrInfo2 As String = ""

        ' Check the lines in the new desc input stock flds
        ' Go thru each screen pick and count lines..does it match no of desc flds
        ' then if yes then save all desc flds and qty flds

        Dim iSearch As Integer = 0

        Dim strNewListTemp2 As String = ""

        Dim icount As Integer

        ' read from file all items from possible disk file
        Contents = GetFileContents(My.Settings.newdirect & "stock.txt", strErrInfo)

        Dim iNewStock As Integer       ' save no of possible stock items loaded in this form

        ' Validate data in this form to be added to stock file db....

        Dim iCalc As Integer
        iNewStock = TextBox2.Lines.Count - 1

        ' Validate fields to be inputted are valid..........
        ' Add empty lines upto 34 to list views - textboxes
        iCalc = 33 - iNewStock
        ' This padding guarantees that Lines(0) to Lines(34) exist for the validation loop.
        ' Without it, indexing a short box throws. Example: with 10 lines, iNewStock is 9 and
        ' iCalc is 24, so 25 line breaks are added, giving 35 lines.
        If TextBox2.Lines.Count - 1 < 34 Then ' no extra lines entered so add empty ones in
            ' Add empty lines for stock desc flds in memory dataset
            For iCount = 0 To iCalc
                TextBox2.Text = TextBox2.Text + vbCrLf
            Next
        End If

        ' Add empty lines upto 34 to list views - textboxes
        iNewStock = TextBox3.Lines.Count - 1
        ' Here iCalc is one larger than for TextBox2, so these boxes end with one spare line. Only
        ' indices 0 to 34 are read.
        iCalc = 34 - iNewStock
        If TextBox3.Lines.Count - 1 < 34 Then ' no extra lines entered so add empty ones in
            ' Add empty lines for amount flds in memory dataset
            For iCount = 0 To iCalc
                TextBox3.Text = TextBox3.Text + "0" + vbCrLf
            Next
        End If

        ' Add empty lines upto 34 to list views - textboxes
        iNewStock = TextBox4.Lines.Count - 1
        iCalc = 34 - iNewStock
        If TextBox4.Lines.Count - 1 < 34 Then ' no extra lines entered so add empty ones in
            ' Add empty lines for replenish price flds in memory dataset
            For iCount = 0 To iCalc
                TextBox4.Text = TextBox4.Text + "0" + vbCrLf
            Next
        End If

        ' Add empty lines upto 34 to list views - textboxes
        iNewStock = TextBox5.Lines.Count - 1
        iCalc = 34 - iNewStock
        If TextBox5.Lines.Count - 1 < 34 Then ' no extra lines entered so add empty ones in
            ' Add empty lines for selling price flds in memory dataset
            For iCount = 0 To iCalc
                ' Padded price rows hold "0", whereas Load fills them with "0.00".
                TextBox5.Text = TextBox5.Text + "0" + vbCrLf
            Next
        End If

        ' Add empty lines upto 34 to list views - textboxes
        iNewStock = TextBox6.Lines.Count - 1
        iCalc = 34 - iNewStock
        If TextBox6.Lines.Count - 1 < 34 Then ' no extra lines entered so add empty ones in
            ' Add empty lines for shelf location flds in memory dataset
            For iCount = 0 To iCalc
                ' The padding here is a single space rather than a hint, so these rows save the
                ' default location.
                TextBox6.Text = TextBox6.Text + " " + vbCrLf
            Next
        End If

        Dim ivalid As Boolean = True
        Dim strNewStockCode As String
        Dim strNewStockDesc As String
        Dim iDescLength As Integer = 34
        Dim strNewList As String = ""  ' save all new stock desc flds here
        iDescLength = TextBox2.Lines.Count - 1
        ' stop at max entries in desc fld allowed i.e 35
        If iDescLength > 34 Then
            iDescLength = 34
        End If
        ' stop if exceed max allowed!
        strNewList = ""

        ' Only rows 0 to 34 are read, so anything typed below the 35th line is ignored. The two
        ' duplicate lists get a row appended only after that row has been checked, so each row is
        ' compared only with earlier rows. The # on both sides stops "Bolt" from matching inside
        ' "Bolts".
        For iCount = 0 To 34 ' loop thru stock descs flds read- validate each desc and qty field
            ' TextBox1 is not filled in Load or padded before this loop, so it can have fewer than
            ' 35 lines. Rows past its end are treated as having no code.
            If TextBox1.Lines.Count - 1 < iCount Then    ' if code not existing in txt fld then ignore
                strNewStockCode = ""
            Else
                ' get stock code to check
                strNewStockCode = TextBox1.Lines(iCount)
                strNewStockCode = strNewStockCode.Trim()
            End If

            strNewStockDesc = TextBox2.Lines(iCount)
            strNewStockDesc = strNewStockDesc.Trim()

            ' check if stock code has no stock desc then not allowed ...........

            ' validation for stock code fld only
            If (strNewStockCode <> "" And (strNewStockDesc = "" Or strNewStockDesc.Length < 1)) Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have a stock code and no description", vbExclamation, "Information")
                ivalid = False
                Exit For
            End If

            Dim chartotal As Integer

            ' stop user entering 'Sell at:' into a stock code (this is our delimeter)
            If (strNewStockCode <> "" And strNewStockCode.IndexOf("Sell at:") > -1) Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have a stock code containing chars 'Sell at:' (they are used by program as delimeters!)", vbExclamation, "Information")
                ivalid = False
                Exit For
            End If
            If (strNewStockCode <> "" And strNewStockCode.IndexOf("   ") > -1) Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have more than 2 embedded spaces", vbExclamation, "Information")
                ivalid = False
                Exit For
            End If
            ' stock code cannot be the same as stock desc
            If (strNewStockCode <> "" And strNewStockCode = TextBox2.Lines(iCount)) Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have a stock code same as stock description", vbExclamation, "Information")
                ivalid = False
                Exit For
            End If

            ' end of validation for stock code


            ' check for special chars in desc fields
            If TextBox2.Lines(iCount).IndexOf("-:-") > -1 Then
                ' Stock code failures above and below leave the loop at once. Description, length
                ' and price failures only clear ivalid, so one row can raise several messages and
                ' the later rows are still checked.
                MsgBox("Item " & (iCount + 1).ToString() & " cannot contain chars '-:-' (they are used by program as delimeters!)", vbExclamation, "Information")
                ivalid = False
            End If
            If TextBox2.Lines(iCount).IndexOf("   ") > -1 Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have more than 2 consecutive spaces", vbExclamation, "Information")
                ivalid = False
            End If

            If TextBox2.Lines(iCount).IndexOf("---") > -1 Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have a description containing chars '---' (they are used by program as delimeters!)", vbExclamation, "Information")
                ivalid = False
            End If
            If TextBox2.Lines(iCount).IndexOf("Sell at:") > -1 Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have a description containing chars 'Sell at:' (they are used by program as delimeters!)", vbExclamation, "Information")
                ivalid = False
            End If
            ' end of chars exclusions

            ' check for special chars in stock code fields
            If (strNewStockCode <> "" And strNewStockCode.IndexOf("---") > -1) Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot contain chars '---' (they are used by program as delimeters!)", vbExclamation, "Information")
                ivalid = False
                Exit For
            End If
            If (strNewStockCode <> "" And strNewStockCode.IndexOf("   ") > -1) Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have more than 2 consecutive spaces", vbExclamation, "Information")
                ivalid = False
                Exit For
            End If
            If (strNewStockCode <> "" And strNewStockCode.IndexOf("-:-") > -1) Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot  contain chars '-:-' (they are used by program as delimeters!)", vbExclamation, "Information")
                ivalid = False
                Exit For
            End If

            ' end of chars exclusions

            ' next is description length check validation applies to desc fields
            If TextBox2.Lines(iCount).Length > 50 Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have a description more than 50 characters", vbExclamation, "Information")
                ivalid = False
            End If
            ' A blank row passes this check. A row that is not blank needs at least 4 characters,
            ' and leading and trailing spaces count towards that length.
            If TextBox2.Lines(iCount).Length < 4 And TextBox2.Lines(iCount).Trim() <> "" Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have a description less than 4 characters", vbExclamation, "Information")
                ivalid = False
            End If

            ' next is stock code length check validation applies to stock code fields
            If ((strNewStockCode).Length > 15) Then
                MsgBox("Item " & (iCount + 1).ToString() & " cannot have a stock code more than 15 characters", vbExclamation, "Information")
                ivalid = False
            End If


            ' next is amount in stock validation ..............

            If TextBox3.Lines(iCount).Length > 6 Then
                MsgBox("Item " & (iCount + 1).ToString() & " too many chars in amount in stock field", vbExclamation, "Information")
                ivalid = False
            End If

            ' count decimals in replen field and sell field
            Dim dcount4 = TextBox4.Lines(iCount)
            ' The text filter allows any number of dots, so a value with more than one decimal
            ' point is only caught here.
            chartotal = dcount4.Where(Function(c As Char) c = "."c).Count()
            If chartotal > 1 Then
                MsgBox("Item " & (iCount + 1).ToString() & " Replenish price field invalid", vbExclamation, "Information")
                ivalid = False

            End If

            Dim dcount5 = TextBox5.Lines(iCount)
            chartotal = dcount5.Where(Function(c As Char) c = "."c).Count()
            If chartotal > 1 Then
                MsgBox("Item " & (iCount + 1).ToString() & " Selling price field invalid", vbExclamation, "Information")
                ivalid = False
            End If

            ' validation for replen
            If TextBox4.Lines(iCount).Length > 9 Then
                MsgBox("Item " & (iCount + 1).ToString() & " too many chars in replenish price field", vbExclamation, "Information")
                ivalid = False
            End If

            ' validation for selling price 
            If TextBox5.Lines(iCount).Length > 9 Then
                MsgBox("Item " & (iCount + 1).ToString() & " too many chars in selling price field", vbExclamation, "Information")
                ivalid = False
            End If

            ' validation for store location
            If TextBox6.Lines(iCount).Length > 12 Then
                MsgBox("Item " & (iCount + 1).ToString() & " too many chars in stock location field", vbExclamation, "Information")
                ivalid = False
            End If


            ' Now to check if duplicates in this new save exist
            If ivalid = True And (TextBox2.Lines(iCount).Trim().Length > 0 And TextBox2.Lines(iCount) <> "") Then
                ' get desc fld only
                If strNewList.IndexOf("#" & TextBox2.Lines(iCount).Trim() & "#") > -1 Then
                    ' duplicate in newlist
                    MsgBox("There are duplicate stock descriptions in your list!", vbExclamation, "Information")
                    ivalid = False
                End If
            End If

            ' Updated next line to trim stock desc 
            ' added # in to hopefully speed up search 
            If (TextBox2.Lines(iCount).Trim().Length > 0 And TextBox2.Lines(iCount) <> "") Then
                ' add the screen 1 line
                strNewList = strNewList + "#" + TextBox2.Lines(iCount).Trim() + "#"
            End If

            '---------------------------------------------------------------------------------------------------------------------------------------
            ' check duplicates in this stock code field
            If ivalid = True And (strNewStockCode) <> "" Then
                ' check if stock code is already in the new list
                If strNewListTemp2.IndexOf("#" & strNewStockCode.Trim() & "#") > -1 Then
                    ' duplicate in new list
                    MsgBox("There are duplicate stock codes in your list!", vbExclamation, "Information")
                    ivalid = False
                End If
            End If
            ' add to duplicate in this add data only but stock code field
            If strNewStockCode.Trim().Length > -1 And (strNewStockCode) <> "" Then
                ' add the screen 1 line
                strNewListTemp2 = strNewListTemp2 + "#" + strNewStockCode.Trim() + "#"
            End If

            ' next stage validate stock file ........
            If ivalid = True And strErrInfo = "" And TextBox2.Lines(iCount).Trim().Length > 0 And TextBox2.Lines(iCount) <> "" Then
                ' "#text#" matches any field with a # on each side. That covers descriptions,
                ' amounts, prices and locations, not only descriptions. This check runs only while
                ' ivalid is True and the file was read, so once any row fails, later rows are not
                ' checked against the file.
                iSearch = Contents.IndexOf("#" & TextBox2.Lines(iCount).Trim() & "#")
                If iSearch > -1 Then ' desc found in stock file
                    ' error match in file stock so cannot add stock item(s) as already exist
                    MsgBox("Item " & (iCount + 1).ToString() & " description entered is aleady present in desc or location field in database file", vbExclamation, "Information")
                    ivalid = False
                End If
            End If

            ' Check desc field is not found as stock code in file stock
            If ivalid = True And strErrInfo = "" And TextBox2.Lines(iCount).Trim().Length > 0 And TextBox2.Lines(iCount) <> "" Then
                ' Every record opens with ¦ followed by the stock code and a #, so "¦text#" can
                ' only match a stock code field.
                iSearch = Contents.IndexOf("¦" & TextBox2.Lines(iCount).Trim() & "#")
                If iSearch > -1 Then ' desc found as stock code in stock file
                    ' error match in file stock so cannot add stock item(s) as already exist
                    MsgBox("Item " & (iCount + 1).ToString() & " description entered is already present in stock code field in database file. Not allowed!", vbExclamation, "Information")
                    ivalid = False
                End If
            End If

        Next iCount

        ' at this point the new fields have been validated or not
        ' next stage is to save to database all the new stock item(s)

        Dim iNumNewItems As Integer            ' save how many new stock items actually added 
        Dim strNewStockCode2 As String
        iNumNewItems = 0
        strNewStockCode2 = ""

        ' if ivalid is still true then ok to save info as we have a populated list to save and all vars are set ....
        If ivalid = True Then

            Dim strNewStockAmt2 As String
            Dim strNewReplenPrice2 As String
            Dim strNewSellingPrice2 As String
            Dim strNewShelfLoc2 As String


            ' The code box is padded only now, before the save loop reads TextBox1.Lines(iCount)
            ' for every row 0 to 34.
            iNewStock = TextBox1.Lines.Count - 1
            iCalc = 34 - iNewStock
            If TextBox1.Lines.Count - 1 < 34 Then ' no extra lines entered so add empty ones in
                ' Add empty lines for stock code flds in memory dataset
                For iCount = 0 To iCalc
                    TextBox1.Text = TextBox1.Text + vbCrLf
                Next
            End If

            strNewStockAmt2 = ""
            strNewReplenPrice2 = ""
            strNewSellingPrice2 = ""
            strNewShelfLoc2 = ""
            iNumNewItems = 0

            For iCount = 0 To 34
                strNewStockCode2 = TextBox1.Lines(iCount).Trim()
                strNewStockAmt2 = TextBox3.Lines(iCount).Trim()
                If strNewStockAmt2 = "" Then
                    strNewStockAmt2 = "0"
                End If
                strNewReplenPrice2 = TextBox4.Lines(iCount).Trim()
                If strNewReplenPrice2 = "" Then
                    strNewReplenPrice2 = "0.00"
                End If
                strNewSellingPrice2 = TextBox5.Lines(iCount).Trim()
                If strNewSellingPrice2 = "" Then
                    strNewSellingPrice2 = "0.00"
                End If
                strNewShelfLoc2 = TextBox6.Lines(iCount).Trim()

                ' Blank locations are saved as "e.g.A36". Padded location rows hold a single
                ' space, which trims to empty and so gets this value.
                If strNewShelfLoc2 = "" Then
                    strNewShelfLoc2 = "e.g.A36"
                End If

                ' A row is saved only when its description line is not blank. A code, amount or
                ' price with no description is dropped.
                If TextBox2.Lines(iCount).Trim() <> "" Then
                    ' add to file stock (memory dataset only)...
                    iNumNewItems = iNumNewItems + 1
                    ' Each record is written as
                    ' ¦code#description#amount#replenish#selling#location#. For example, code B12,
                    ' description Hammer, amount 5, prices 3.50 and 6.00 and location A1 give
                    ' "¦B12#Hammer#5#3.50#6.00#A1#". An empty code gives "¦#Hammer#...". The
                    ' TextChanged handlers strip #, ¦ and = from the text fields, so no value can
                    ' contain a separator.
                    Contents = Contents + "¦" + strNewStockCode2 + "#" + TextBox2.Lines(iCount).Trim() + "#" & strNewStockAmt2 & "#" & strNewReplenPrice2 & "#" & strNewSellingPrice2 & "#" & strNewShelfLoc2 + "#"
                End If

            Next iCount

            ' writes the stock file back out
            If strErrInfo = "" Then
                Debug.WriteLine("File Contents: " & Contents)
                strErrInfo2 = SaveTextToFile(Contents, My.Settings.newdirect & "stock.txt", strErrInfo)
            Else
                ' When the read in Button1_Click failed, the stock file is left as it is.
                Contents = "Error reading file"
            End If

            ' The file has already been rewritten at this point, even when no rows were added.
            If iNumNewItems = 0 Then
                MsgBox("No stock items were entered in desc field", vbExclamation, "Information")
                ivalid = False
                ' exit button click event as no stock item(s) where entered..

            ElseIf strErrInfo <> "" Then
                ' The read or the save failed, so nothing was added and the counter stays.
                MsgBox("Error reading or saving file stock.txt - check it exists and is not in use. No stock items added", vbExclamation, "Information")
            Else
                ' increase stock amount on dashboard.....

                My.Settings.numberofstockitems = My.Settings.numberofstockitems + iNumNewItems
                ' The counter rises by the number of rows written in this save. Save persists it
                ' between runs.
                My.Settings.Save()
                Dim response As String

                response = MsgBox(iNumNewItems & " stock item(s) added to database file - Printout these new items?", vbYesNo)
                If response = vbYes Then
                    ' printout
                    Dim mytext As String
                    mytext = "List of " & iNumNewItems & " new stock item(s) added to database" & Environment.NewLine & Environment.NewLine
                    Dim textPrinter As TextPrint
                    For iCount = 0 To 34
                        strNewStockCode2 = TextBox1.Lines(iCount).Trim()
                        If TextBox2.Lines(iCount).Trim() <> "" Then
                            ' add the item to the printout text
                            mytext = mytext & "St Code: " & strNewStockCode2 & Environment.NewLine & "  Desc: " & TextBox2.Lines(iCount) & "  Num in stock:  " & TextBox3.Lines(iCount) & "  Replen price: " & TextBox4.Lines(iCount) & "  Sell price: " & TextBox5.Lines(iCount) & "  Loc: " & TextBox6.Lines(iCount) & " " & Environment.NewLine

                        End If

                    Next iCount
                    textPrinter = New TextPrint(mytext)
                    Dim printFont As System.Drawing.Font = New System.Drawing.Font _
                ("Arial Narrow", 8.25)

                    textPrinter.Font = printFont


                    ' print selected info 
                    textPrinter.Print()
                End If

                ' ivalid cannot be False on this path, so the form closes after every save that
                ' added items. When no items were entered, the form stays open.
                If ivalid = True Then
                    ' close window
                    Me.Close()

                End If
            End If
        End If


    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

        ' This removes illegal chars "#¦=" from the stock code entries
        ' and keeps the cursor within the first 35 lines

        Dim iCurrentPos As Integer

        Dim s = Me.TextBox1.SelectionStart
        Dim iLine As Integer = Me.TextBox1.GetLineFromCharIndex(s)

        If (iLine > 34) Then
            ' The caret moves to the start of the 35th line, just after the 34th line feed, which
            ' keeps typing inside the saved rows.
            Me.TextBox1.SelectionStart = GetNthIndex(Me.TextBox1.Text, vbLf, 34) + 1

        End If

        Dim strValue As String
        Dim strTemp As String

        strTemp = Me.TextBox1.Text

        ' This is read after the clamp above so that the clamped position survives the Text
        ' reassignment below.
        iCurrentPos = Me.TextBox1.SelectionStart

        Dim iDiff As Integer = Nothing
        Dim strChar As String = "#¦="

        For x As Integer = 0 To Me.TextBox1.Text.Length - 1
            strValue = Me.TextBox1.Text.Substring(x, 1)

            'Is it in the list of invalid characters?
            If strChar.Contains(strValue) Then
                ' select the character and remove it.
                strTemp = strTemp.Replace(strValue, String.Empty)
                iDiff = 1
            End If
        Next

        Me.TextBox1.Text = strTemp
        ' Assigning Text moves the caret to the start, so it is put back here. It steps back one
        ' place when anything was removed, even if several characters were removed, but not
        ' before the start.
        Me.TextBox1.Select(Math.Max(iCurrentPos - iDiff, 0), 0)


    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged


        ' This removes illegal chars "#¦=" from the stock description entries
        ' and keeps the cursor within the first 35 lines

        Dim iCurrentPos As Integer

        Dim s = Me.TextBox2.SelectionStart
        Dim iLine As Integer = Me.TextBox2.GetLineFromCharIndex(s)

        If (iLine > 34) Then
            Me.TextBox2.SelectionStart = GetNthIndex(Me.TextBox2.Text, vbLf, 34) + 1

        End If

        Dim strValue As String
        Dim strTemp As String

        strTemp = Me.TextBox2.Text

        iCurrentPos = Me.TextBox2.SelectionStart

        Dim iDiff As Integer = Nothing
        Dim strChar As String = "#¦="

        For x As Integer = 0 To Me.TextBox2.Text.Length - 1
            strValue = Me.TextBox2.Text.Substring(x, 1)

            'Is it in the list of invalid characters?
            If strChar.Contains(strValue) Then
                ' select the character and remove it.
                strTemp = strTemp.Replace(strValue, String.Empty)
                iDiff = 1
            End If
        Next

        Me.TextBox2.Text = strTemp
        Me.TextBox2.Select(Math.Max(iCurrentPos - iDiff, 0), 0)

    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

        Dim iCurrentPos As Integer
        Dim s = Me.TextBox3.SelectionStart
        Dim iLine As Integer = Me.TextBox3.GetLineFromCharIndex(s)

        If (iLine > 34) Then
            Me.TextBox3.SelectionStart = GetNthIndex(Me.TextBox3.Text, vbLf, 34) + 1

        End If

        Dim strValue As String
        Dim strTemp As String

        strTemp = Me.TextBox3.Text

        iCurrentPos = Me.TextBox3.SelectionStart

        Dim iDiff As Integer = Nothing
        ' CR and LF must stay in the allowed list. Stripping them would merge all rows into one
        ' line.
        Dim strChar As String = "1234567890 " & vbCrLf

        For x As Integer = 0 To Me.TextBox3.Text.Length - 1
            strValue = Me.TextBox3.Text.Substring(x, 1)

            'Is it missing from the list of valid characters?
            If Not strChar.Contains(strValue) Then
                ' select the character and remove it.
                strTemp = strTemp.Replace(strValue, String.Empty)
                iDiff = 1
            End If
        Next

        Me.TextBox3.Text = strTemp
        Me.TextBox3.Select(Math.Max(iCurrentPos - iDiff, 0), 0)
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged

        Dim iCurrentPos As Integer
        Dim s = Me.TextBox4.SelectionStart
        Dim iLine As Integer = Me.TextBox4.GetLineFromCharIndex(s)

        If (iLine > 34) Then
            Me.TextBox4.SelectionStart = GetNthIndex(Me.TextBox4.Text, vbLf, 34) + 1

        End If

        Dim strValue As String
        Dim strTemp As String

        strTemp = Me.TextBox4.Text

        iCurrentPos = Me.TextBox4.SelectionStart

        Dim iDiff As Integer = Nothing
        ' The dot is allowed here for prices. The count of dots is checked when saving.
        Dim strChar As String = "1234567890. " & vbCrLf

        For x As Integer = 0 To Me.TextBox4.Text.Length - 1
            strValue = Me.TextBox4.Text.Substring(x, 1)

            'Is it missing from the list of valid characters?
            If Not strChar.Contains(strValue) Then
                ' select the character and remove it.
                strTemp = strTemp.Replace(strValue, String.Empty)
                iDiff = 1
            End If
        Next

        Me.TextBox4.Text = strTemp
        Me.TextBox4.Select(Math.Max(iCurrentPos - iDiff, 0), 0)
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged

        Dim iCurrentPos As Integer
        Dim s = Me.TextBox5.SelectionStart
        Dim iLine As Integer = Me.TextBox5.GetLineFromCharIndex(s)

        If (iLine > 34) Then
            Me.TextBox5.SelectionStart = GetNthIndex(Me.TextBox5.Text, vbLf, 34) + 1

        End If

        Dim strValue As String
        Dim strTemp As String

        strTemp = Me.TextBox5.Text

        iCurrentPos = Me.TextBox5.SelectionStart

        Dim iDiff As Integer = Nothing
        Dim strChar As String = "1234567890. " & vbCrLf

        For x As Integer = 0 To Me.TextBox5.Text.Length - 1
            strValue = Me.TextBox5.Text.Substring(x, 1)

            'Is it missing from the list of valid characters?
            If Not strChar.Contains(strValue) Then
                ' select the character and remove it.
                strTemp = strTemp.Replace(strValue, String.Empty)
                iDiff = 1
            End If
        Next

        Me.TextBox5.Text = strTemp
        Me.TextBox5.Select(Math.Max(iCurrentPos - iDiff, 0), 0)
    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged

        ' This removes illegal chars "#¦=" from the shelf location entries
        ' and keeps the cursor within the first 35 lines

        Dim iCurrentPos As Integer
        Dim s = Me.TextBox6.SelectionStart
        Dim iLine As Integer = Me.TextBox6.GetLineFromCharIndex(s)

        If (iLine > 34) Then
            Me.TextBox6.SelectionStart = GetNthIndex(Me.TextBox6.Text, vbLf, 34) + 1

        End If

        Dim strValue As String
        Dim strTemp As String

        strTemp = Me.TextBox6.Text

        iCurrentPos = Me.TextBox6.SelectionStart

        Dim iDiff As Integer = Nothing
        Dim strChar As String = "#¦="

        For x As Integer = 0 To Me.TextBox6.Text.Length - 1
            strValue = Me.TextBox6.Text.Substring(x, 1)

            'Is it in the list of invalid characters?
            If strChar.Contains(strValue) Then
                ' select the character and remove it.
                strTemp = strTemp.Replace(strValue, String.Empty)
                iDiff = 1
            End If
        Next

        Me.TextBox6.Text = strTemp
        Me.TextBox6.Select(Math.Max(iCurrentPos - iDiff, 0), 0)

    End Sub

    ''' <summary>
    ''' Gets the `n`th position of a character inside a string.
    ''' </summary>
    ''' <param name="s"> String to search </param>
    ''' <param name="t"> Character to find </param>
    ''' <param name="n"> Number of occurrences </param>
    ''' <returns></returns>
    ''' <remarks> Returns -1 if not found </remarks>
    Private Function GetNthIndex(s As String, t As Char, n As Integer) As Integer
        ' n counts from 1. For "a", LF, "b", LF, "c" with n = 2, the result is 3.
        Dim count As Integer = 0
        For i As Integer = 0 To s.Length - 1
            If s(i) = t Then
                count += 1
                If count = n Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' A PrintDocument that spreads strText over as many pages as needed. i holds the character
    ''' offset carried from one page to the next.
    ''' </summary>
    Public Class TextPrint
        Inherits System.Drawing.Printing.PrintDocument
        Private fntPrintFont As Font
        Private strText As String
        Private i As Integer

        Public Sub New(Text As String)
            strText = Text 'sets the Text property to reflect the Text parameter
        End Sub

        Public Property Text As String
            Get
                Return strText 'returns the text
            End Get
            Set(value As String)
                strText = value ' sets the text
            End Set
        End Property

        ''' <summary>
        ''' This provides a default font when the caller has not set one before printing starts.
        ''' </summary>
        Protected Overrides Sub OnBeginPrint(ByVal ev As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(ev)
            If fntPrintFont Is Nothing Then 'checks that a Font for printing has been created
                fntPrintFont = New Font("Arial Narrow", 8.25) 'if it hasn't, creates a default Font
            End If
        End Sub

        Public Property Font As Font
            Get
                Return fntPrintFont ' returns the font that is used for printing
            End Get
            Set(value As Font)
                fntPrintFont = value 'sets the font to use for printing
            End Set
        End Property

        Protected Overrides Sub OnPrintPage(ByVal ev As System.Drawing.Printing.PrintPageEventArgs)


            MyBase.OnPrintPage(ev)
            Dim pageHeight As Integer
            Dim pageWidth As Integer
            Dim xPosition As Integer
            Dim yPosition As Integer
            With Me.DefaultPageSettings ' This is how you get access to the pages 'default settings'
                ' PaperSize and Margins are both in hundredths of an inch, so they can be
                ' subtracted directly.
                pageHeight = .PaperSize.Height - .Margins.Top - .Margins.Bottom ' find out the height of the page
                pageWidth = .PaperSize.Width - .Margins.Left - .Margins.Right 'find out the width of the page
                xPosition = .Margins.Left 'where to start printing on the page
                yPosition = .Margins.Top

            End With 'end working with the page's default settings



            ' PaperSize is reported in portrait orientation, so in landscape mode the height and
            ' width are swapped.
            If Me.DefaultPageSettings.Landscape Then
                Dim temp As Integer
                temp = pageHeight
                pageHeight = pageWidth
                pageWidth = temp
            End If
            ' If settings.Landscape is false (portrait mode), you're fine
            ' if it is true (landscape mode) then switch the height and width

            Dim numlines As Integer = pageHeight / Font.Height

            Dim rectPrintingArea As New RectangleF(xPosition, yPosition, pageWidth, pageHeight)
            ' creates a Printing Area for the document
            Dim fmt As New StringFormat(StringFormatFlags.LineLimit)
            ' only whole lines are laid out in the printing area
            Dim CharsFit As Integer
            Dim linesFit As Integer

            ' With LineLimit, CharsFit counts only the characters in whole lines that fit, which
            ' is what drives the page break. i counts the characters already printed, so the page
            ' starts at 1-based position i + 1.
            ev.Graphics.MeasureString(Mid(strText, i + 1), Font,
                                       New SizeF(pageWidth, pageHeight),
                                       fmt, CharsFit, linesFit)
            'returns the number of characters that will fit on a page,
            ' the number of lines there are,
            ' and returns those numbers as CharsFit and LinesFit
            ' which are passed ByRef
            ev.Graphics.DrawString(Mid(strText, i + 1), Font, Brushes.Black, rectPrintingArea, fmt)
            'draws the text onto the Graphics object based on parameters sent to this method.

            i = i + CharsFit ' since CharsFit has the number of characters that fit on the page
            ' setting i to that number goes forward just that many more characters

            If i < strText.Length Then ' if there is still text left to print
                ev.HasMorePages = True 'there are more pages to go
            Else                        ' if you've printed all the text there is to print
                ev.HasMorePages = False ' you're done
                i = 0 ' reset the counter to 0, in case you call this method again
            End If
        End Sub

        ''' <summary>
        ''' Mid is 1-based, so an offset of 0 has to become 1 for the first page.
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
