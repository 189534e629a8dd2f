Imports Simple_Stock_Control

Public Class InvoiceTests
    Inherits ShopTest

    ''' <summary>
    ''' Two stock records in the layout Form2 reads: code, description, amount in stock, replenish
    ''' cost, sell price and location, each record opened by "¦".
    ''' </summary>
    Const TwoItems As String = "¦B12#Hammer#3#3.50#6.00#A1#¦C7#Nails box#20#1.00#2.00#B2#"
    ''' <summary>
    ''' Customer fields as the invoice file holds them after number and date: name, street, town,
    ''' county, postcode and phone, with a "#" on either side.
    ''' </summary>
    Const Customer As String = "#Ann Smith#1 High St#Town#County#AB1 2CD#0123#"
    ''' <summary>
    ''' These invoice lines use prices other than the stock sell prices, so the tests check that an
    ''' invoice keeps its own prices: 2 × 10.00 = 20.00 here and 1 × 5.50 = 5.50 below.
    ''' </summary>
    Const Hammers As String = "B12  Desc:  Hammer  Loc:A1      Unit Price:-10.00         No. Ordered: 2     =20.00"
    Const Nails As String = "C7  Desc:  Nails box  Loc:B2      Unit Price:-5.50         No. Ordered: 1     =5.50"

    ''' <summary>Saves invoice number in the invoice format, with its order lines and notes "Leave at door".</summary>
    Private Shared Sub SaveInvoice(number As Integer, ParamArray lines As String())
        File.WriteAllText(Settings.newdirect & number & "Invoice.txt", Invoice(number, lines))
    End Sub

    Private Shared Function Invoice(number As Integer, ParamArray lines As String()) As String
        ' Builds number#date#customer#lines joined by "#", then "##*#" before the notes, which is
        ' the whole invoice file text the tests compare against.
        Return number & "#" & Today.ToString("d") & Customer & String.Join("#", lines) & "##*#Leave at door"
    End Function

    ''' <summary>A shop whose last invoice, 12000001, is for two hammers and a box of nails, 25.50 in all.</summary>
    Private Sub NewShopWithInvoice()
        NewShop(TwoItems)
        ' NextInvoiceNo.txt holds 12000002, and option 10 is expected to offer one less, 12000001,
        ' as the last invoice.
        File.WriteAllText(Settings.newdirect & "NextInvoiceNo.txt", "12000002")
        ' 20.00 + 5.50 = 25.50, the total the refund tests start from.
        SaveInvoice(12000001, Hammers, Nails, "ORDER TOTAL COST= 25.50")
    End Sub

    ''' <summary>Option 9: Form7 on a shop of two items, with the hammer added to the order.</summary>
    Private Function OpenForm7() As Form7
        NewShop(TwoItems)
        File.WriteAllText(Settings.newdirect & "NextInvoiceNo.txt", "12000001")
        Dim form = Open(New Form7)
        ' Row 0 is the hammer, which Button1 is expected to add with 1 ordered at 6.00, as
        ' Option9RefusesOrderingMoreThanInStock checks.
        form.ListBox1.SelectedIndex = 0
        Click(form.Button1)
        Return form
    End Function

    ''' <summary>Option 10: Form9 with the adjustment boxes hidden as the menu hides them.</summary>
    Private Function OpenForm9() As Form9
        Dim form As New Form9
        ' Option 10 shares Form9 with option 11, whose adjustment boxes stay visible there.
        form.TextBox9.Hide()
        form.TextBox10.Hide()
        form.Label11.Hide()
        form.Label12.Hide()
        Return Open(form)
    End Function

    <Fact>
    Sub Option9CreatesInvoiceAndTakesItemsFromStock()
        Dim form = OpenForm7()
        ' Adds the nails as a second order row, then rows 0 and 1 are set to 2 and 5.
        form.ListBox1.SelectedIndex = 1
        Click(form.Button1)
        form.ListBox2.SelectedIndex = 0
        form.TextBox1.Text = "2"
        Click(form.Button2)
        form.ListBox2.SelectedIndex = 1
        form.TextBox1.Text = "5"
        Click(form.Button2)
        ' Expected invoice: 2 × 6.00 = 12.00 and 5 × 2.00 = 10.00, total 22.00. Stock falls from 3
        ' to 1 hammers and from 20 to 15 nail boxes, and the next number moves on by one.
        Checkout(form)
        Assert.Equal({"Invoice successfully created - Invoice number: 12000001"}, Said)
        Assert.Equal(Invoice(12000001,
                             "B12  Desc:  Hammer  Loc:A1      Unit Price:-6.00         No. Ordered: 2     =12.00",
                             "C7  Desc:  Nails box  Loc:B2      Unit Price:-2.00         No. Ordered: 5     =10.00",
                             "ORDER TOTAL COST= 22.00"),
                     File.ReadAllText(Settings.newdirect & "12000001Invoice.txt"))
        Assert.Equal("12000002", File.ReadAllText(Settings.newdirect & "NextInvoiceNo.txt"))
        Assert.Equal("¦B12#Hammer#1#3.50#6.00#A1#¦C7#Nails box#15#1.00#2.00#B2#", Stock())
    End Sub

    ''' <summary>Form7's "create invoice" for Ann Smith: Form8 is filled in and its button clicked (then closed if still open).</summary>
    Private Sub Checkout(form As Form7)
        ' Form8 is the customer details dialog opened by Button3; any other dialog is left alone.
        Click(form.Button3, dialog:=
            Sub(f)
                Dim details = TryCast(f, Form8)
                If details Is Nothing Then Return
                details.TextBox1.Text = "Ann Smith"
                details.TextBox2.Text = "1 High St"
                details.TextBox3.Text = "Town"
                details.TextBox4.Text = "County"
                details.TextBox5.Text = "AB1 2CD"
                details.TextBox6.Text = "0123"
                details.TextBox7.Text = "Leave at door"
                ' The click and the close are posted with BeginInvoke so they run from the form's
                ' message loop after the details are typed in and this handler returns; the Close
                ' covers a click that leaves the form open.
                details.BeginInvoke(
                    Sub()
                        details.Button1.PerformClick()
                        details.Close()
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Sub Option9TakesStockOfTheOrderedItemOnly()
        ' The claw hammer comes first and its description holds "Hammer", so the test checks that
        ' only the picked row, the plain hammer, loses one from stock (3 to 2).
        NewShop("¦C1#Claw Hammer#4#5.00#9.00#A2#" & TwoItems)
        ' The stock count setting is 4 while the file holds three records, and the list is
        ' expected to show the three records.
        Settings.numberofstockitems = 4
        File.WriteAllText(Settings.newdirect & "NextInvoiceNo.txt", "12000001")
        Dim form = Open(New Form7)
        Assert.Equal(3, form.ListBox1.Items.Count)
        form.ListBox1.SelectedIndex = 1
        Click(form.Button1)
        Checkout(form)
        Assert.Equal("Invoice successfully created - Invoice number: 12000001", Said.Last)
        Assert.Equal("¦C1#Claw Hammer#4#5.00#9.00#A2#¦B12#Hammer#2#3.50#6.00#A1#¦C7#Nails box#20#1.00#2.00#B2#", Stock())

        form = OpenForm7()
        ' The stock file is replaced after the hammer is on the order, so the invoice is still
        ' expected while stock.txt is left as it was.
        File.WriteAllText(Settings.newdirect & "stock.txt", "¦C7#Nails box#20#1.00#2.00#B2#")
        Checkout(form)
        Assert.Equal("Invoice successfully created - Invoice number: 12000001", Said.Last)
        Assert.Equal("¦C7#Nails box#20#1.00#2.00#B2#", Stock())

        form = OpenForm7()
        ' With stock.txt gone, the read error is expected and no invoice file is written.
        File.Delete(Settings.newdirect & "stock.txt")
        Checkout(form)
        Assert.Equal("Error reading file stock.txt - check it exists and not been deleted", Said.Last)
        Assert.False(File.Exists(Settings.newdirect & "12000001Invoice.txt"))
    End Sub

    <Fact>
    Sub Option9TakesNextNumberWhenInvoiceExists()
        Dim form = OpenForm7()
        ' 12000001Invoice.txt already exists though NextInvoiceNo.txt says 12000001, so checkout
        ' must leave it alone, save as 12000002 and set the next number to 12000003.
        SaveInvoice(12000001, Nails, "ORDER TOTAL COST= 5.50")
        Checkout(form)
        Assert.Equal("Invoice successfully created - Invoice number: 12000002", Said.Last)
        Assert.Equal(Invoice(12000001, Nails, "ORDER TOTAL COST= 5.50"), File.ReadAllText(Settings.newdirect & "12000001Invoice.txt"))
        Assert.StartsWith("12000002#", File.ReadAllText(Settings.newdirect & "12000002Invoice.txt"))
        Assert.Equal("12000003", File.ReadAllText(Settings.newdirect & "NextInvoiceNo.txt"))
    End Sub

    <Fact>
    Sub Option9ReportsLockedFiles()
        Dim form = OpenForm7()
        ' With NextInvoiceNo.txt locked, neither an invoice file nor a stock change is expected.
        Locked(Settings.newdirect & "NextInvoiceNo.txt", Sub() Checkout(form))
        Assert.Equal("Error saving next invoice number in file 'NextInvoiceNo.txt'", Said.Last)
        Assert.False(File.Exists(Settings.newdirect & "12000001Invoice.txt"))
        Assert.Equal(TwoItems, Stock())

        form = OpenForm7()
        ' With stock.txt locked the invoice still goes through: the stock save error comes second
        ' to last, before the success message.
        Locked(Settings.newdirect & "stock.txt", Sub() Checkout(form))
        Assert.StartsWith("Error saving file stock.txt", Said(Said.Count - 2))
        Assert.Equal("Invoice successfully created - Invoice number: 12000001", Said.Last)
    End Sub

    <Fact>
    Sub Option9RefusesOrderingMoreThanInStock()
        Dim form = OpenForm7()
        form.ListBox2.SelectedIndex = 0
        ' The hammer has 3 in stock, so 4 is refused and the row keeps its 1 ordered at 6.00.
        form.TextBox1.Text = "4"
        Click(form.Button2)
        Assert.Equal({"Cannot proceed - Ordering 4 exceeds 3 available in stock"}, Said)
        Assert.EndsWith("No. Ordered: 1     =6.00", form.ListBox2.Items(0))
    End Sub

    <Fact>
    Sub Option10GetDetailsShowsLastInvoice()
        NewShopWithInvoice()
        Dim form = OpenForm9()
        Assert.Equal("12000001", form.TextBox1.Text)
        ' Button1 loads the invoice whose number is in TextBox1; no message is expected when it
        ' exists.
        Click(form.Button1)
        Assert.Empty(Said)
        Assert.Equal("Invoice date: " & Today.ToString("d"), form.Label10.Text)
        Assert.Equal({"Ann Smith", "1 High St", "Town", "County", "AB1 2CD", "0123"},
                     {form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text, form.TextBox5.Text, form.TextBox6.Text, form.TextBox7.Text})
        ' Each order line and the total line are expected as list rows, in file order.
        Assert.Equal({Hammers, Nails, "ORDER TOTAL COST= 25.50"}, form.ListBox1.Items.Cast(Of String))
        Assert.Equal("Leave at door", form.TextBox8.Text)
    End Sub

    <Fact>
    Sub Option10PrintsInvoice()
        NewShopWithInvoice()
        Dim form = OpenForm9()
        Click(form.Button1)
        ' Button3 prints; the printed text should hold the invoice number, customer, phone, order
        ' lines, total and notes.
        Dim text As String = Printout(Sub() Click(form.Button3))
        Assert.Contains("INVOICE 12000001", text)
        Assert.Contains("Ann Smith", text)
        Assert.Contains("AB1 2CD", text)
        Assert.Contains("Tel: 0123", text)
        Assert.Contains("No. Ordered: 2 =20.00", text)
        Assert.Contains("ORDER TOTAL COST= 25.50", text)
        Assert.Contains("Leave at door", text)
    End Sub

    <Fact>
    Sub Option10SaysUnknownInvoiceNotFound()
        NewShopWithInvoice()
        Dim form = OpenForm9()
        ' An unknown number gives "Invoice not found" and keeps the print button hidden.
        form.TextBox1.Text = "12000099"
        Click(form.Button1)
        Assert.Equal({"Invoice not found"}, Said)
        Assert.False(form.Button3.Visible)
    End Sub

    ''' <summary>Option 11: Form9 with opt11flag set while it is open, as the menu does; gets the last invoice, then runs act.</summary>
    Private Sub Adjusting(act As Action(Of Form9))
        NewShopWithInvoice()
        ' opt11flag is shared state set here as the menu sets it for option 11; resetting it in
        ' Finally keeps it from reaching other tests even if act fails.
        GlobalVariables.opt11flag = True
        Try
            Dim form = Open(New Form9 With {.Text = "Adjust cost of invoice , contact or special instruction details"})
            Click(form.Button1)
            act(form)
        Finally
            GlobalVariables.opt11flag = False
        End Try
    End Sub

    ''' <summary>Option 11 on the last invoice, committing a "Refund" of amount.</summary>
    Private Sub Refund(amount As String)
        Adjusting(
            Sub(form)
                form.TextBox9.Text = "Refund"
                form.TextBox10.Text = amount
                ' Button4 commits the adjustment named in TextBox9 with the amount in TextBox10.
                Click(form.Button4)
            End Sub)
    End Sub

    <Fact>
    Sub Option11AddsRefundAndNewTotal()
        ' 25.50 − 10 = 15.50: the refund line is expected after the order lines, followed by a new
        ' total line and one success message.
        Refund("-10")
        Assert.Equal(1, Said.Count)
        Assert.StartsWith("Invoice successfully updated", Said(0))
        Assert.Equal(Invoice(12000001, Hammers, Nails, "Refund = -10", "ORDER TOTAL COST= 15.50"),
                     File.ReadAllText(Settings.newdirect & "12000001Invoice.txt"))
    End Sub

    <Fact>
    Sub Option11SavesNothingOverAnotherOrALockedInvoice()
        Adjusting(
            Sub(form)
                form.TextBox1.Text = "12000099"
                Click(form.Button1)
                ' Button4 after a failed lookup must not create a file for the unknown number.
                Click(form.Button4)
                Assert.Equal("Invoice not found", Said.Last)
                Assert.False(File.Exists(Settings.newdirect & "12000099Invoice.txt"))

                form.TextBox1.Text = "12000001"
                Click(form.Button1)
                form.TextBox9.Text = "Refund"
                form.TextBox10.Text = "-10"
                ' Locking the real invoice while Button4 saves is expected to give the save error.
                Locked(Settings.newdirect & "12000001Invoice.txt", Sub() Click(form.Button4))
            End Sub)
        Assert.StartsWith("Error saving invoice", Said.Last)
    End Sub

    <Fact>
    Sub Option11RefusesRefundLargerThanTotal()
        ' 30 is more than the 25.50 total, so the refund is refused and the file is left
        ' unchanged.
        Refund("-30")
        Assert.Equal({"Adjustment refund can't be greater than value of invoice!"}, Said)
        Assert.Equal(Invoice(12000001, Hammers, Nails, "ORDER TOTAL COST= 25.50"),
                     File.ReadAllText(Settings.newdirect & "12000001Invoice.txt"))
    End Sub

    ''' <summary>Option 12: Form13 on three saved invoices.</summary>
    Private Function OpenReport() As Form13
        NewShop(TwoItems)
        ' Three invoices with totals 25.50, 5.50 and 20.00, the last numbered 12000003.
        File.WriteAllText(Settings.newdirect & "NextInvoiceNo.txt", "12000004")
        SaveInvoice(12000001, Hammers, Nails, "ORDER TOTAL COST= 25.50")
        SaveInvoice(12000002, Nails, "ORDER TOTAL COST= 5.50")
        SaveInvoice(12000003, Hammers, "ORDER TOTAL COST= 20.00")
        Return Open(New Form13 With {.Text = "Produce Invoice Report"})
    End Function

    <Fact>
    Sub Option12ListsInvoicesNewestFirst()
        Dim form = OpenReport()
        Dim day As String = Today.ToString("d")
        ' Each row is number, date and total line, two spaces apart, with the newest number first.
        Assert.Equal({"12000003  " & day & "  ORDER TOTAL COST= 20.00",
                      "12000002  " & day & "  ORDER TOTAL COST= 5.50",
                      "12000001  " & day & "  ORDER TOTAL COST= 25.50"}, form.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub Option12PrintsReport()
        Dim form = OpenReport()
        ' The printed report should keep the newest-first order, with each total beside its
        ' number.
        Dim text As String = Printout(Sub() Click(form.Button1))
        Assert.Contains("Invoice Report", text)
        Assert.Matches("12000003 .*20\.00\s+12000002 .*5\.50\s+12000001 .*25\.50", text)
    End Sub
End Class
