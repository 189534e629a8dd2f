Imports Simple_Stock_Control

''' <summary>Option 2: Form1 adds new stock items.</summary>
Public Class NewStockTests
    Inherits ShopTest

    ''' <summary>
    ''' One record in the stock.txt layout: code, description, amount, replenish cost, sell price
    ''' and location.
    ''' </summary>
    Const OneItem As String = "¦H1#Hammer#3#3.50#6.00#A1#"

    <Fact>
    Sub Option2AddsTwoItems()
        NewShop(OneItem)
        Dim form As Form1 = Open(New Form1)
        ' Each box holds one value per line; the code box leaves line two blank, so the second
        ' item is expected with an empty code before its "#".
        form.TextBox1.Text = "C1" & vbCrLf & vbCrLf
        form.TextBox2.Text = "Widget one" & vbCrLf & "Widget two" & vbCrLf
        form.TextBox3.Text = "5" & vbCrLf & "7" & vbCrLf
        form.TextBox4.Text = "1.50" & vbCrLf & "2.00" & vbCrLf
        form.TextBox5.Text = "3.00" & vbCrLf & "4.00" & vbCrLf
        form.TextBox6.Text = "B1" & vbCrLf & "B2" & vbCrLf
        ' No turns down the offered printout of the new items.
        Click(form.Button1, AddressOf No)
        Assert.Equal({"2 stock item(s) added to database file - Printout these new items?"}, Said)
        Assert.Equal(OneItem & "¦C1#Widget one#5#1.50#3.00#B1#¦#Widget two#7#2.00#4.00#B2#", Stock())
        ' One existing item plus two added gives 3.
        Assert.Equal(3, Settings.numberofstockitems)
    End Sub

    <Fact>
    Sub Option2RefusesACodeWithNoDescription()
        NewShop(OneItem)
        Dim form As Form1 = Open(New Form1)
        form.TextBox1.Text = "C9" & vbCrLf
        ' Only a code is entered, so item 1 is refused and neither the file nor the count changes.
        Click(form.Button1)
        Assert.Equal({"Item 1 cannot have a stock code and no description"}, Said)
        Assert.Equal(OneItem, Stock())
        Assert.Equal(1, Settings.numberofstockitems)
    End Sub

    <Fact>
    Sub Option2AddsNothingWhenStockFileCannotBeReadOrSaved()
        Dim folder As String = NewShop(OneItem)
        ' The form is opened while stock.txt is locked, so reading or saving fails and the count
        ' stays at 1.
        Locked(folder & "stock.txt",
            Sub()
                Dim locked As Form1 = Open(New Form1)
                locked.TextBox2.Text = "Widget one" & vbCrLf
                Click(locked.Button1)
            End Sub)
        Assert.StartsWith("Error reading or saving file stock.txt", Said.Last)
        Assert.Equal(1, Settings.numberofstockitems)

        File.Delete(folder & "stock.txt")
        Dim missing As Form1 = Open(New Form1)
        Click(missing.Button1)
        ' With no description nothing is entered; once one is given, the missing file gives the
        ' error rather than being created.
        Assert.Equal("No stock items were entered in desc field", Said.Last)
        missing.TextBox2.Text = "Widget one" & vbCrLf
        Click(missing.Button1)
        Assert.StartsWith("Error reading or saving file stock.txt", Said.Last)
        Assert.False(File.Exists(folder & "stock.txt"))
        Assert.Equal(1, Settings.numberofstockitems)
    End Sub
End Class
