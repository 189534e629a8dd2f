' Starts the stock-control main window. On load it fills the option combo box and decides whether
' this is a first run. It then reads or creates stock.txt and NextInvoiceNo.txt in the folder held
' in My.Settings.newdirect, records the item count, and applies three trial-expiry checks that can
' end the process. GetFileContents and SaveTextToFile are the file helpers used by that load step.
' The main button opens one dialog per combo option, hiding controls on shared forms and setting
' opt3flag, opt8flag or opt11flag while a dialog is shown, so the forms can tell which option
' opened them.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Documents
Class MainWindow

    Sub MainWindow_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Loaded

        Dim newfile As String ' new stock file being read
        Dim NewFileContMsg As String ' nonsense field used to collect any messages created by subs that we don't need to use

        Dim OutcomeX As String
        Dim OutcomeY As String
        Dim OutcomeZZ As String
        Dim filedate1 As DateTime
        Dim filedatecur As DateTime
        Dim filedate2 As DateTime
        Dim trialendfile As String

        ' morestock, opt8flag and opt11flag start False on every launch, whatever value they last
        ' held.
        globalvariables.morestock = False

        opt8flag = False

        opt11flag = False


        ' this checks if user is trying to get around the trial limitations by changing the date on laptop
        filedate1 = Today()
        ' filedate1 and filedatecur both hold today's date; filedate1 drives the trial checks
        ' below, and filedatecur drives the first-run decision and the stored start date.
        filedatecur = Today() 'gets real windows date

        ' loads the combo box dropdown
        comboBox.Items.Add("1a")
        comboBox.Items.Add("1b")
        ' The items are "1a", "1b", then "2" to "13"; button_Click compares against these exact
        ' strings, so renaming one needs the matching If changed there.
        For optionno As Integer = 2 To 13
            comboBox.Items.Add(optionno.ToString())
        Next
        comboBox.Text = "1a"

        filedate2 = IO.File.GetCreationTime(My.Settings.newdirect & "stock.txt")

        ' firstrun is recomputed and saved on every load from stock.txt's creation time, so the
        ' value stored by an earlier run does not decide the branch below.
        If filedatecur < filedate2.AddYears(100) Then
            My.Settings.firstrun = False
            My.Settings.Save()
        Else
            My.Settings.firstrun = True
            My.Settings.Save()
        End If

        newfile = ""
        NewFileContMsg = ""

        OutcomeX = ""

        OutcomeY = ""
        OutcomeZZ = ""
        ' check if this is first run of program and if it is,it checks first in case file has been deleted
        ' in which case you have to be asked first time run before you overwrite with blank stock.txt
        If My.Settings.firstrun Then
            ' magnum records the first-run date; the first trial check counts ten days from it.
            My.Settings.magnum = filedatecur
            My.Settings.Save()
            OutcomeY = MsgBox("Please confirm this is the first time you've run this program as it will create a blank new database in which to add stock", vbYesNo)

            ' Yes writes the starting invoice number 12000001 to NextInvoiceNo.txt and leaves
            ' newfile empty, so the save below writes an empty stock.txt; No falls back to reading
            ' the existing file.
            If OutcomeY = vbYes Then
                newfile = ""
                OutcomeZZ = SaveTextToFile("12000001", My.Settings.newdirect & "NextInvoiceNo.txt", NewFileContMsg)
                My.Settings.firstrun = False
                My.Settings.Save()
            Else
                newfile = GetFileContents(My.Settings.newdirect & "stock.txt", NewFileContMsg)
            End If
        Else
            newfile = GetFileContents(My.Settings.newdirect & "stock.txt", NewFileContMsg)
        End If

        ' final determination of whether to delete file to start a new empty one - or is file exists

        If NewFileContMsg = "" Then
            OutcomeX = SaveTextToFile(newfile, My.Settings.newdirect & "stock.txt", NewFileContMsg)

            ' Each stock record is taken to end with a '¦' character, so counting that character
            ' gives the item count; for example "A¦B¦" gives 2, and an empty file gives 0.
            My.Settings.numberofstockitems = newfile.Where(Function(c) c = "¦"c).Count
            My.Settings.Save()
            ' reads last file and if no error message then ok and cont , otherwise issue warning message
        Else
            MsgBox("Error reading file stock.txt - check it exists and not been deleted")
        End If

        ' This passes only when today is more than ten days after magnum; with magnum on day 1,
        ' the trial ends on day 12.
        If filedate1 > My.Settings.magnum.AddDays(10) Then
            MsgBox("TRIAL IS OVER - visit http://vendor.example", vbExclamation, "Information")


            ' newweek set to "Sat" is persisted, so the check at the end exits on every later
            ' launch as well.
            My.Settings.newweek = "Sat"
            My.Settings.Save()
            Me.Close()
            Environment.Exit(0) ' ends the application
        End If
        ' A second, separate limit counts ten days from the creation time of the executable at
        ' this fixed install path.
        filedate2 = IO.File.GetCreationTime("C:\Program Files\SimpleStockControl\Simple Stock Control.exe")

        If filedate1 > filedate2.AddDays(10) Then
            MsgBox("TRIAL IS OVER - visit http://vendor.example", vbExclamation, "Information")


            My.Settings.newweek = "Sat"
            My.Settings.Save()
            Environment.Exit(0)
        End If

        ' This runs on every launch, so once either check above has stored "Sat", the program
        ' closes straight away.
        If My.Settings.newweek = "Sat" Then
            MsgBox("TRIAL IS OVER - visit http://vendor.example", vbExclamation, "Information")

            Environment.Exit(0)
        End If

    End Sub

    ''' <summary>
    ''' Returns the whole file as one string. On any exception it sets ErrInfo, which is ByRef so
    ''' the caller sees it, and returns Nothing because no value is assigned.
    ''' </summary>
    Public Function GetFileContents(ByVal FullPath As String, _
                                Optional ByRef ErrInfo As String = "") As String

        ' * Opens a text file adn  returns
        ' * entire contents in a single string value.

        Dim strContents As String
        Dim objReader As StreamReader

        Try

            objReader = New StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()

            Return strContents

        Catch Ex As Exception

            ' *** Some error occured
            ErrInfo = Ex.Message

        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the writer was created, wrote the text and closed without an
    ''' exception; StreamWriter replaces any existing content of the file.
    ''' </summary>
    Public Function SaveTextToFile(strData As String, _
                   ByVal FullPath As String, _
                   Optional ByVal ErrInfo As String = "") As Boolean
        ' * Saves text to a file

        Dim bAns As Boolean = False
        Dim objWriter As StreamWriter

        Try
            objWriter = New StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True

        Catch Ex As Exception

            ' *** Some error occured
            ErrInfo = Ex.Message

        End Try

        Return bAns

    End Function

    ''' <summary>
    ''' New instances of every form are made on each click, so controls hidden for one option never
    ''' carry over to the next click. A selected value with no matching If opens nothing.
    ''' </summary>
    Private Sub button_Click(sender As Object, e As RoutedEventArgs) Handles button.Click
        Dim Form1 As New Form1
        Dim Form2 As New Form2
        Dim Form3 As New Form3
        Dim Form4 As New Form4
        Dim Form6 As New Form6
        Dim Form7 As New Form7
        Dim Form9 As New Form9
        Dim Form11 As New Form11
        Dim Form12 As New Form12
        Dim Form13 As New Form13

        If comboBox.SelectedItem = "1b" Then
            Form12.ShowDialog()
        End If
        If comboBox.SelectedItem = "2" Then
            Form1.ShowDialog()
        End If
        If comboBox.SelectedItem = "3" Then
            ' ShowDialog blocks until the dialog closes, so opt3flag is True only while Form2 is
            ' open for option 3 and is cleared afterwards.
            opt3flag = True
            Form2.Label9.Hide()
            Form2.Button4.Hide()
            Form2.ShowDialog()
            opt3flag = False
        End If
        ' Options 1a and 5 hide the same editing controls on Form2 and differ by title; 1a also
        ' hides Label9 and Button4, which option 5 leaves visible.
        If comboBox.SelectedItem = "1a" Then
            Form2.Button1.Hide()
            Form2.Button2.Hide()
            Form2.Label2.Hide()
            Form2.Label3.Hide()
            Form2.Label4.Hide()
            Form2.Label5.Hide()
            Form2.Label6.Hide()
            Form2.Label7.Hide()
            Form2.TextBox1.Hide()
            Form2.TextBox2.Hide()
            Form2.Text = "Search and display stock"
            Form2.Label9.Hide()
            Form2.Button4.Hide()
            Form2.ShowDialog()
        End If

        If comboBox.SelectedItem = "4" Then
            Form3.ShowDialog()
        End If
        If comboBox.SelectedItem = "5" Then
            Form2.Button1.Hide()
            Form2.Button2.Hide()
            Form2.Label2.Hide()
            Form2.Label3.Hide()
            Form2.Label4.Hide()
            Form2.Label5.Hide()
            Form2.Label6.Hide()
            Form2.Label7.Hide()
            Form2.TextBox1.Hide()
            Form2.TextBox2.Hide()
            Form2.Text = "Delete stock item"
            Form2.ShowDialog()
        End If
        If comboBox.SelectedItem = "6" Then
            Form4.ShowDialog()
        End If
        If comboBox.SelectedItem = "7" Then
            Form6.ShowDialog()
        End If
        If comboBox.SelectedItem = "8" Then
            ' Option 8 reuses Form6 with its input controls hidden, and opt8flag marks that mode
            ' while the dialog is open.
            opt8flag = True
            Form6.Label2.Hide()
            Form6.Label3.Hide()
            Form6.Button1.Hide()
            Form6.Button2.Hide()
            Form6.Button3.Hide()
            Form6.TextBox1.Hide()
            Form6.Text = "Printout replenish order and total cost value "
            Form6.ShowDialog()
            opt8flag = False
        End If
        If comboBox.SelectedItem = "9" Then
            Form7.ShowDialog()
        End If
        If comboBox.SelectedItem = "10" Then
            ' Option 10 shows Form9 without TextBox9, TextBox10, Label11 and Label12, which option
            ' 11 leaves visible.
            Form9.TextBox9.Hide()
            Form9.TextBox10.Hide()
            Form9.Label11.Hide()
            Form9.Label12.Hide()
            Form9.ShowDialog()
        End If
        If comboBox.SelectedItem = "11" Then
            opt11flag = True
            Form9.Text = "Adjust cost of invoice , contact or special instruction details"
            Form9.ShowDialog()
        End If
        ' opt11flag is cleared after every click, not just after option 11.
        opt11flag = False
        If comboBox.SelectedItem = "13" Then
            Form11.Text = "Change folder where all data is held (that program works from)"
            Form11.ShowDialog()
        End If
        If comboBox.SelectedItem = "12" Then
            Form13.Text = "Produce Invoice Report"
            Form13.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' AboutBox1 opens with Show rather than ShowDialog, so the main window stays usable while it
    ''' is open.
    ''' </summary>
    Public Sub button1_Click(sender As Object, e As RoutedEventArgs) Handles button1.Click
        Dim AboutBox1 As New AboutBox1

        AboutBox1.Show()
    End Sub

End Class
