Imports System.IO

''' <summary>
''' Lists and searches stock.txt. The menu shows it as option 1a (display only), option 3 (correct
''' the amount in stock, opt3flag set) and option 5 (delete a stock item), hiding the parts that
''' option does not use.
''' </summary>
Public Class Form2

    Public Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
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

    Public Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByVal ErrInfo As String = "") As Boolean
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

    Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        jtsearch = False
        Me.WindowState = FormWindowState.Maximized
        If opt3flag = True Then Me.Text = "Correct mistakes with stock incoming and outgoing"
        poplistbox1()
    End Sub

    ''' <summary>
    ''' Lists every record, or after a search only those whose code or description holds the
    ''' search text. my_unreadablelist(row) keeps "¦code#description#" of each row's record and co
    ''' the number of rows.
    ''' </summary>
    Public Sub poplistbox1()
        ListBox1.Items.Clear()
        co = 0
        Dim errfromfile As String = ""
        Dim templine As String = GetFileContents(My.Settings.newdirect & "stock.txt", errfromfile)
        If errfromfile = "" AndAlso templine.Length > 4 Then
            ' Padding after the stock level, by its length, as Form4 and Form7 pad it.
            Dim pad() As Integer = {0, 14, 11, 10, 8, 6}
            Dim reststock() As String = templine.Split("¦"c)
            For counter = 1 To reststock.Length - 1
                ' code, description, stock level, replenish cost, sell price, location
                Dim hashtemp() As String = reststock(counter).Split("#"c)
                If jtsearch = False OrElse InStr(hashtemp(0), TextBox3.Text.Trim, CompareMethod.Text) > 0 OrElse InStr(hashtemp(1), TextBox3.Text.Trim, CompareMethod.Text) > 0 Then
                    Dim endstock As String = hashtemp(2) & Space(pad(Math.Min(hashtemp(2).Length, 5)))
                    endstock = endstock & If(hashtemp(0).Trim = "", "No stock code   ", hashtemp(0)) & "       " & hashtemp(1)
                    endstock = endstock & "           Replenish cost:-" & hashtemp(3) & "        Sell at:-" & hashtemp(4) & "     LOCATED AT:-" & hashtemp(5)
                    ListBox1.Items.Add(endstock)
                    my_unreadablelist(co) = "¦" & hashtemp(0) & "#" & hashtemp(1) & "#"
                    co = co + 1
                End If
            Next
        Else
            MsgBox("No stock found!")
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        jtsearch = TextBox3.Text.Trim <> ""
        poplistbox1()
        MsgBox(co.ToString & " record(s) found for search")
    End Sub

    ''' <summary>
    ''' Reads stock.txt into stock and returns the 0-based position of the picked row's record, or
    ''' -1 after a message when no row is picked or the record is gone.
    ''' </summary>
    Private Function posofrecord(ByRef stock As String) As Integer
        Dim errfromfile As String = ""
        If ListBox1.SelectedIndex = -1 Then
            MsgBox("No item selected in list!", MsgBoxStyle.Exclamation, "Information")
            Return -1
        End If
        stock = GetFileContents(My.Settings.newdirect & "stock.txt", errfromfile)
        If errfromfile = "" AndAlso stock.IndexOf(my_unreadablelist(ListBox1.SelectedIndex)) > -1 Then
            Return stock.IndexOf(my_unreadablelist(ListBox1.SelectedIndex))
        End If
        MsgBox("Could Not find this item in database. Please check it hasn't been deleted", MsgBoxStyle.Exclamation, "Information")
        Return -1
    End Function

    ''' <summary>
    ''' Adds (sign 1) or takes off (sign -1) the number in numberbox to the picked item's amount in
    ''' stock.
    ''' </summary>
    Public Sub changestock(numberbox As TextBox, sign As Integer)
        Dim stock As String = ""
        Dim number As Integer
        If Not Integer.TryParse(numberbox.Text, number) Then
            MsgBox("Please enter the number of stock", MsgBoxStyle.Exclamation, "Information")
            Exit Sub
        End If
        Dim posrep As Integer = posofrecord(stock)
        If posrep = -1 Then Exit Sub
        ' reststock starts at the amount in stock, the field after the code and description.
        posrep = posrep + my_unreadablelist(ListBox1.SelectedIndex).Length
        Dim reststock As String = stock.Substring(posrep)
        Dim lenrep As Integer = reststock.IndexOf("#")
        Dim amount As Integer
        Integer.TryParse(reststock.Substring(0, lenrep), amount)
        If amount + sign * number < 0 Then
            MsgBox("Cannot proceed - taking off " & number & " exceeds " & amount & " in stock")
        Else
            SaveTextToFile(stock.Substring(0, posrep) & (amount + sign * number).ToString & reststock.Substring(lenrep), My.Settings.newdirect & "stock.txt")
            poplistbox1()
            MsgBox(number & If(sign > 0, " added to", " taken off") & " stock for this item in database file", MsgBoxStyle.Exclamation, "Information")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        changestock(TextBox1, 1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        changestock(TextBox2, -1)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim stock As String = ""
        Dim posrep As Integer = posofrecord(stock)
        If posrep > -1 AndAlso MsgBox("Please confirm you want to delete this stock item:" & Environment.NewLine & ListBox1.SelectedItem, vbYesNo) = vbYes Then
            ' The record runs to the next "¦" or to the end of the file.
            Dim lenrep As Integer = stock.IndexOf("¦", posrep + 1)
            If lenrep = -1 Then lenrep = stock.Length
            SaveTextToFile(stock.Remove(posrep, lenrep - posrep), My.Settings.newdirect & "stock.txt")
            My.Settings.numberofstockitems = My.Settings.numberofstockitems - 1
            My.Settings.Save()
            poplistbox1()
            MsgBox("Stock item deleted from database file", MsgBoxStyle.Exclamation, "Information")
        End If
    End Sub

    ' Only digits are kept in the number boxes, as on the other forms.
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged
        Dim numberbox As TextBox = sender
        Dim pos As Integer = numberbox.SelectionStart
        Dim txt As String = numberbox.Text
        For Each c As Char In numberbox.Text
            If Not Char.IsDigit(c) Then
                txt = txt.Replace(c, String.Empty)
                pos = pos - 1
            End If
        Next
        If txt <> numberbox.Text Then
            numberbox.Text = txt
            numberbox.Select(Math.Max(pos, 0), 0)
        End If
    End Sub
End Class
