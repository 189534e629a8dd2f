Imports Simple_Stock_Control

''' <summary>Options 6, 7 and 8: the replenish order of Form4, Form5 and Form6.</summary>
Public Class ReplenishTests
    Inherits ShopTest

    ''' <summary>
    ''' Hammer 3, nails 10 and saw 0 in stock, in the stock.txt layout.
    ''' </summary>
    Const ThreeItems As String = "¦B12#Hammer#3#3.50#6.00#A1#¦N7#Nails box#10#1.00#2.00#B2#¦S3#Saw#0#8.25#15.00#C3#"
    ReadOnly Day As String = Today.ToString("d")
    ''' <summary>
    ''' Replenish order record: code, description, replenish cost, number ordered, received flag (N
    ''' or Y) and date.
    ''' </summary>
    ReadOnly HammerLine As String = "¦B12#Hammer#3.50#5#N#" & Day & "#"
    ReadOnly SawLine As String = "¦S3#Saw#8.25#2#N#" & Day & "#"

    ''' <summary>
    ''' morestock and opt8flag are shared flags; clearing them before each test keeps one test's
    ''' setting from reaching the next.
    ''' </summary>
    Sub New()
        GlobalVariables.morestock = False
        GlobalVariables.opt8flag = False
    End Sub

    Private Function Order() As String
        Return File.ReadAllText(Settings.newdirect & "ReplenOrder.txt")
    End Function

    ''' <summary>
    ''' Gives row i of Form5 the number n, clicks FINISHED and closes Form5 if it is still open.
    ''' </summary>
    Private Shared Sub Finish(form As Form5, i As Integer, n As String)
        form.ListBox1.SelectedIndex = i
        form.TextBox1.Text = n
        ' FINISHED and the close are posted with BeginInvoke so they run from the form's message
        ' loop once this code returns.
        form.Button1.PerformClick()
        form.BeginInvoke(
            Sub()
                form.Button2.PerformClick()
                form.Close()
            End Sub)
    End Sub

    ''' <summary>
    ''' Answers the dialogs of option 7's "order more": look is shown Form4, which then picks the saw,
    ''' and Form5 orders 2 of it.
    ''' </summary>
    Private Shared Sub OrderTwoSaws(f As Form, Optional look As Action(Of Form4) = Nothing)
        ' Option 7 opens Form4 and then Form5 through the same handler, so the type tells them
        ' apart; Form5 gets row 0 set to 2.
        If TypeOf f Is Form5 Then
            Finish(f, 0, "2")
            Return
        End If
        Dim pick As Form4 = f
        If look IsNot Nothing Then look(pick)
        ' Row 2 is expected to be the saw, third in the stock file.
        pick.ListBox1.SelectedIndex = 2
        pick.Button1.PerformClick()
        pick.BeginInvoke(Sub() pick.Button2.PerformClick())
    End Sub

    ''' <summary>
    ''' Shows form with ShowDialog as the menu does, for a form that closes itself in Load; True if
    ''' it did (else it is closed after five seconds).
    ''' </summary>
    Private Function ClosesItself(form As Form) As Boolean
        Dim stayed As Boolean = False
        ' The guard closes the dialog after five seconds if Load did not close it, so a form that
        ' stays open cannot hang the test; stayed records that case.
        Using guard As New Timer With {.Interval = 5000}
            AddHandler guard.Tick,
                Sub()
                    stayed = True
                    form.Close()
                End Sub
            guard.Start()
            Answering(Sub() form.ShowDialog())
        End Using
        form.Dispose()
        Return Not stayed
    End Function

    <Fact>
    Sub Option6OrdersNumberOfPickedLowStockItem()
        NewShop(ThreeItems)
        Dim form As Form4 = Open(New Form4)
        ' With 10 entered, the search is expected to find the hammer (3) and the saw (0) but not
        ' the nails at exactly 10.
        form.TextBox3.Text = "10"
        Click(form.Button3)
        Assert.Equal({"2 record(s) found for search"}, Said)
        Assert.Equal(2, form.ListBox1.Items.Count)
        Assert.Contains("B12 -:-  Hammer", form.ListBox1.Items(0))
        Assert.Contains("S3 -:-  Saw", form.ListBox1.Items(1))
        form.ListBox1.SelectedIndex = 0
        form.Button1.PerformClick()
        ' No declines the question after the order is made; Form5 gives row 0, the hammer, 5,
        ' which matches HammerLine.
        Click(form.Button2, AddressOf No, Sub(f) Finish(f, 0, "5"))
        Assert.StartsWith("Replenish stock order created", Said.Last)
        Assert.Equal(HammerLine, Order())
    End Sub

    <Fact>
    Sub Option6RefusesOpenOrderAndItemWithoutNumber()
        Dim folder As String = NewShop(ThreeItems)
        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine)
        ' An order file already present makes Form4 refuse in Load, with exactly one message
        ' shown.
        Assert.True(ClosesItself(New Form4))
        Assert.StartsWith("There is already an active existing stock order", Said.Single)

        File.Delete(folder & "ReplenOrder.txt")
        Dim form As Form4 = Open(New Form4)
        form.TextBox3.Text = "10"
        Click(form.Button3)
        form.ListBox1.SelectedIndex = 0
        form.Button1.PerformClick()
        form.ListBox1.SelectedIndex = 1
        form.Button1.PerformClick()
        ' Two items are picked but only row 1 gets a number, so item 1 is refused and no order
        ' file is written.
        Click(form.Button2, dialog:=Sub(f) Finish(f, 1, "5"))
        Assert.Equal("Item 1 number of new stock not set", Said.Last)
        Assert.False(File.Exists(folder & "ReplenOrder.txt"))
    End Sub

    <Fact>
    Sub Option7MarkReceivedAddsToStockAndArchivesFullOrder()
        Dim folder As String = NewShop(ThreeItems)
        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine & SawLine)
        Dim form As Form6 = Open(New Form6)
        form.ListBox1.SelectedIndex = 0
        ' Receiving the hammer adds its 5 ordered to the 3 in stock, giving 8, and marks its line
        ' Y while the saw stays N.
        Click(form.Button2, AddressOf Yes)
        Assert.Equal("¦B12#Hammer#8#3.50#6.00#A1#¦N7#Nails box#10#1.00#2.00#B2#¦S3#Saw#0#8.25#15.00#C3#", Stock())
        Assert.Equal(HammerLine.Replace("#N#", "#Y#") & SawLine, Order())

        form.ListBox1.SelectedIndex = 1
        ' Receiving the saw (0 + 2 = 2) completes the order: the file is emptied, and both lines,
        ' now Y, go to an archive named by today's yyyyMMdd date.
        Click(form.Button2, AddressOf Yes)
        Assert.Equal("¦B12#Hammer#8#3.50#6.00#A1#¦N7#Nails box#10#1.00#2.00#B2#¦S3#Saw#2#8.25#15.00#C3#", Stock())
        Assert.Equal("", Order())
        Assert.Equal((HammerLine & SawLine).Replace("#N#", "#Y#"), File.ReadAllText(folder & Today.ToString("yyyyMMdd") & "ReplenArchive.txt"))
        Assert.StartsWith("Replenish order is all marked as received", Said.Last)
    End Sub

    <Fact>
    Sub Option7ChangesNumberOrdered()
        Dim folder As String = NewShop(ThreeItems)
        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine & SawLine)
        Dim form As Form6 = Open(New Form6)
        form.ListBox1.SelectedIndex = 1
        form.TextBox1.Text = "12"
        ' Button3 changes the number ordered in the order file only; stock.txt stays as it was.
        Click(form.Button3)
        Assert.Equal("Amount ordered changed from 2 to 12 for selected item", Said.Last)
        Assert.Equal(HammerLine & SawLine.Replace("#2#", "#12#"), Order())
        Assert.Equal(ThreeItems, Stock())
    End Sub

    <Fact>
    Sub Option7OrdersMoreStockNotListed()
        Dim folder As String = NewShop(ThreeItems)
        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine)
        Dim form As Form6 = Open(New Form6)
        Dim flagged As Boolean, refused As Integer = -1
        ' While Form4 is open for option 7, morestock is expected to be set, and picking the
        ' hammer, already on the order, is expected to add nothing to ListBox2.
        Click(form.Button1, AddressOf No,
            Sub(f) OrderTwoSaws(f,
                Sub(pick)
                    flagged = GlobalVariables.morestock
                    pick.ListBox1.SelectedIndex = 0
                    pick.Button1.PerformClick()
                    refused = pick.ListBox2.Items.Count
                End Sub))
        Assert.True(flagged)
        Assert.Equal(0, refused)
        Assert.StartsWith("Additions to replenish stock order complete", Said.Last)
        ' The saw is appended after the hammer, Form6 then lists both rows, and morestock is
        ' cleared again.
        Assert.Equal(HammerLine & SawLine, Order())
        Assert.Equal(2, form.ListBox1.Items.Count)
        Assert.False(GlobalVariables.morestock)
    End Sub

    <Fact>
    Sub Option6And7ReportLockedOrderFile()
        Dim folder As String = NewShop(ThreeItems)
        ' An empty order file is expected not to stop Form4 opening; the lock then makes the save
        ' fail.
        File.WriteAllText(folder & "ReplenOrder.txt", "")
        Locked(folder & "ReplenOrder.txt",
            Sub()
                Dim form As Form4 = Open(New Form4)
                form.TextBox3.Text = "10"
                Click(form.Button3)
                form.ListBox1.SelectedIndex = 0
                form.Button1.PerformClick()
                Click(form.Button2, AddressOf No, Sub(f) Finish(f, 0, "5"))
            End Sub)
        Assert.Equal("Error saving replenish stock order file 'ReplenOrder.txt'", Said.Last)

        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine)
        Locked(folder & "ReplenOrder.txt",
            Sub()
                Dim form As Form6 = Open(New Form6)
                ' The same save error is expected when option 7 adds the saw to a locked order
                ' file.
                Click(form.Button1, AddressOf No, Sub(f) OrderTwoSaws(f))
            End Sub)
        Assert.Equal("Error saving replenish stock order file 'ReplenOrder.txt'", Said.Last)
    End Sub

    <Fact>
    Sub Option7ChangesTheListedItemNotOneContainingIt()
        ' The claw hammer's description contains "Hammer" and its order line comes first, so the
        ' test checks that only row 1's own line and stock record change.
        Const ClawHammer As String = "¦C1#Claw Hammer#2#4.00#7.00#A2#"
        Dim folder As String = NewShop(ClawHammer & ThreeItems)
        Dim clawLine As String = "¦C1#Claw Hammer#4.00#3#N#" & Day & "#"
        File.WriteAllText(folder & "ReplenOrder.txt", clawLine & HammerLine)
        Dim form As Form6 = Open(New Form6)
        form.ListBox1.SelectedIndex = 1
        form.TextBox1.Text = "12"
        ' Only the hammer line should go from 5 to 12.
        Click(form.Button3)
        Assert.Equal(clawLine & HammerLine.Replace("#5#", "#12#"), Order())
        form.ListBox1.SelectedIndex = 1
        ' Receiving it marks that line Y and adds 12 to 3, giving 15, while the claw hammer stays
        ' at 2.
        Click(form.Button2, AddressOf Yes)
        Assert.Equal(clawLine & HammerLine.Replace("#5#N#", "#12#Y#"), Order())
        Assert.Equal(ClawHammer & ThreeItems.Replace("#Hammer#3#", "#Hammer#15#"), Stock())
    End Sub

    <Fact>
    Sub Option7ChangesNothingWhenAFileCannotBeReadOrSaved()
        Dim folder As String = NewShop(ThreeItems)
        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine & SawLine)
        Dim form As Form6 = Open(New Form6)
        form.ListBox1.SelectedIndex = 0
        ' With the order file locked, the save error is expected and stock.txt is unchanged.
        Locked(folder & "ReplenOrder.txt", Sub() Click(form.Button2, AddressOf Yes))
        Assert.Equal("Error saving replen file", Said.Last)
        Assert.Equal(ThreeItems, Stock())
        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine & SawLine)
        form.ListBox1.SelectedIndex = 1
        form.TextBox1.Text = "12"
        ' Changing the number on a locked order file gives the same error.
        Locked(folder & "ReplenOrder.txt", Sub() Click(form.Button3))
        Assert.Equal("Error saving replen file", Said.Last)

        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine & SawLine)
        File.Delete(folder & "stock.txt")
        form.ListBox1.SelectedIndex = 0
        ' With stock.txt deleted, receiving is expected to give "No stock found!".
        Click(form.Button2, AddressOf Yes)
        Assert.Equal("No stock found!", Said.Last)
    End Sub

    <Fact>
    Sub Option8PrintsOrderWithTotalCost()
        Dim folder As String = NewShop(ThreeItems)
        File.WriteAllText(folder & "ReplenOrder.txt", HammerLine & SawLine)
        ' opt8flag is set as the menu sets it for option 8, and it is cleared again after the
        ' printout.
        GlobalVariables.opt8flag = True
        Dim form As New Form6
        ' Hides the editing controls, leaving Form6 as a printout view.
        For Each part As Control In {form.Label2, form.Label3, form.Button1, form.Button2, form.Button3, form.TextBox1}
            part.Hide()
        Next
        form.Text = "Printout replenish order and total cost value "
        ' Splitting on spaces and line feeds and rejoining with single spaces makes the checks
        ' independent of the printout's column spacing.
        Dim text As String = String.Join(" ", Printout(Sub() ClosesItself(form)).Split({" "c, vbLf(0)}, StringSplitOptions.RemoveEmptyEntries))
        GlobalVariables.opt8flag = False
        Assert.Contains("3.50 B12 -:- Hammer Number ordered:-5 Received:-N", text)
        Assert.Contains("8.25 S3 -:- Saw Number ordered:-2 Received:-N", text)
        ' 5 × 3.50 = 17.50 plus 2 × 8.25 = 16.50 gives 34.00.
        Assert.Contains("TOTAL COST OF ORDER=34.00", text)
    End Sub
End Class
