Imports Simple_Stock_Control

''' <summary>Options 1a, 1b, 3, 4 and 5: the stock list of Form2, Form3 and Form12.</summary>
Public Class StockListTests
    Inherits ShopTest

    ''' <summary>
    ''' Records are split by ¦ and fields by #, in the order code, name, quantity, a price, sell
    ''' price and location; the leading ¦ gives NewShop 3 pieces, so it sets 2 items.
    ''' </summary>
    Const TwoItems As String = "¦#Big Hammer#1#9.00#12.00#A9#¦H1#Hammer#3#3.50#6.00#A1#"

    ''' <summary>Form2 as the menu sets it up for 1a and 5, with the change parts hidden.</summary>
    Private Function MenuForm2(title As String, hidedelete As Boolean) As Form2
        Dim form As New Form2
        ' These are the add and take-off controls; they are hidden before Open shows the form and
        ' runs Load.
        For Each part As Control In {form.Button1, form.Button2, form.Label2, form.Label3, form.Label4, form.Label5, form.Label6, form.Label7, form.TextBox1, form.TextBox2}
            part.Hide()
        Next
        form.Text = title
        If hidedelete Then
            form.Label9.Hide()
            form.Button4.Hide()
        End If
        Return Open(form)
    End Function

    <Fact>
    Sub Option1aListsStockAndSearchFindsOne()
        NewShop(TwoItems)
        Dim form As Form2 = MenuForm2("Search and display stock", True)
        Assert.Equal(2, form.ListBox1.Items.Count)
        ' The first record's code field is empty, and the list shows that as "No stock code".
        Assert.Contains("No stock code", form.ListBox1.Items(0))
        ' The lowercase "h1" still matches the code H1, and "BIG" later matches Big Hammer.
        form.TextBox3.Text = "h1"
        Click(form.Button3)
        Assert.Equal({"1 record(s) found for search"}, Said)
        Assert.Equal(1, form.ListBox1.Items.Count)
        Assert.StartsWith("3 ", form.ListBox1.Items(0))
        Assert.Contains("Hammer", form.ListBox1.Items(0))
        Assert.Contains("Sell at:-6.00", form.ListBox1.Items(0))
        Assert.Contains("LOCATED AT:-A1", form.ListBox1.Items(0))
    End Sub

    <Fact>
    Sub Option4ListsStockAndSearchFindsOne()
        NewShop(TwoItems)
        Dim form As Form3 = Open(New Form3)
        Assert.Equal(2, form.ListBox1.Items.Count)
        Assert.False(form.Button4.Visible)
        form.TextBox3.Text = "BIG"
        Click(form.Button3)
        Assert.Equal({"1 record(s) found for search"}, Said)
        Assert.Contains("Big Hammer", form.ListBox1.Items(0))
    End Sub

    <Fact>
    Sub Option3AddsAndTakesOffOnlyThePickedItem()
        NewShop(TwoItems)
        ' The flag is read while Open runs Load, and is cleared straight after so that later tests
        ' don't inherit this shared state.
        GlobalVariables.opt3flag = True
        Dim form As New Form2
        form.Label9.Hide()
        form.Button4.Hide()
        Open(form)
        GlobalVariables.opt3flag = False
        Assert.Equal("Correct mistakes with stock incoming and outgoing", form.Text)
        form.ListBox1.SelectedIndex = 1
        form.TextBox1.Text = "5x"
        ' The box drops any character that is not a digit.
        Assert.Equal("5", form.TextBox1.Text)
        Click(form.Button1)
        ' The pick is made again before each click.
        form.ListBox1.SelectedIndex = 1
        form.TextBox2.Text = "2"
        Click(form.Button2)
        ' Hammer goes from 3 to 3 + 5 = 8, then to 8 − 2 = 6, and the Big Hammer record is left as
        ' it was.
        Assert.Equal("¦#Big Hammer#1#9.00#12.00#A9#¦H1#Hammer#6#3.50#6.00#A1#", Stock())
        Assert.StartsWith("6 ", form.ListBox1.Items(1))

        form.ListBox1.SelectedIndex = 1
        form.TextBox2.Text = "7"
        Click(form.Button2)
        ' Taking off 7 from 6 is refused, and the file check below shows nothing was written.
        Assert.Equal("Cannot proceed - taking off 7 exceeds 6 in stock", Said.Last)
        form.TextBox1.Text = ""
        Click(form.Button1)
        Assert.Equal("Please enter the number of stock", Said.Last)
        Assert.Equal("¦#Big Hammer#1#9.00#12.00#A9#¦H1#Hammer#6#3.50#6.00#A1#", Stock())
    End Sub

    <Fact>
    Sub Option5DeletesOnYesAndKeepsOnNo()
        NewShop(TwoItems)
        Dim form As Form2 = MenuForm2("Delete stock item", False)
        form.ListBox1.SelectedIndex = 1
        ' Answering No must leave the file exactly as written; Yes removes the H1 record and
        ' lowers numberofstockitems from 2 to 1.
        Click(form.Button4, AddressOf No)
        Assert.Equal(TwoItems, Stock())
        form.ListBox1.SelectedIndex = 1
        Click(form.Button4, AddressOf Yes)
        Assert.Equal("¦#Big Hammer#1#9.00#12.00#A9#", Stock())
        Assert.Equal(1, Settings.numberofstockitems)
        Assert.Equal(1, form.ListBox1.Items.Count)
    End Sub

    <Fact>
    Sub Option1bReceivesStockForThePickedItemOnly()
        NewShop(TwoItems)
        Dim form As Form12 = Open(New Form12)
        form.TextBox1.Text = "7"
        ' With nothing picked, the 7 is refused; the same 7 is then added to Hammer's 3, giving
        ' 10.
        Click(form.Button1)
        Assert.Equal("No item selected in list!", Said.Last)
        Assert.Equal(TwoItems, Stock())
        form.ListBox1.SelectedIndex = 1
        Click(form.Button1)
        Assert.Equal("7 added to stock for this item in database file", Said.Last)
        Assert.Equal("¦#Big Hammer#1#9.00#12.00#A9#¦H1#Hammer#10#3.50#6.00#A1#", Stock())
    End Sub
End Class
