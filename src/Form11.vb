Imports System.IO
Public Class Form11
    ''' <summary>
    ''' Returns the whole file as one string. On any exception the message goes back through
    ''' ErrInfo, which is ByRef, and the function returns Nothing because that path sets no value.
    ''' </summary>
    Public Function GetFileContents(ByVal FullPath As String, _
       Optional ByRef ErrInfo As String = "") As String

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
    ''' <summary>
    ''' Success is reported only through the Boolean result. ErrInfo is not declared ByRef, so a
    ''' message set in Catch stays inside this function and the caller's variable keeps its value. A
    ''' StreamWriter opened on a path creates the file or overwrites it.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Try
            ' Using closes the file even when the write fails.
            Using objWriter As New StreamWriter(FullPath)
                objWriter.Write(strData)
            End Using
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function

    ''' <summary>
    ''' Every folder and password control starts hidden, so those settings stay out of reach until
    ''' Button1_Click accepts the password.
    ''' </summary>
    Public Sub Form11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        TextBox1.Text = ""
        Label2.Hide()
        Label3.Hide()
        Label4.Hide()
        Label5.Hide()
        Button2.Hide()
        TextBox2.Hide()
        Button3.Hide()
        Button4.Hide()
        TextBox3.Hide()
        TextBox4.Hide()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A match with the stored setting reveals the controls hidden at load and shows the
        ' current working directory in Label3.
        If TextBox1.Text = My.Settings.passwd Then
            Label2.Show()
            Label3.Text = My.Settings.newdirect
            Label3.Show()
            Label4.Show()
            Label5.Show()
            Button2.Show()
            Button3.Show()
            Button4.Show()
            TextBox2.Show()
            TextBox3.Show()
            TextBox4.Show()

        Else
            MsgBox("Invalid password")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'we test writing the test file to the new folder
        'if successfull we reset the newdirect variable.

        Dim datafromfile As String = ""
        Dim errmessage As String = ""
        Dim flen As Integer = TextBox2.Text.Length
        'first check name ends in "\" and is > 3 chars
        Dim newfolder As String = ""
        Dim testfile As String = ""

        If TextBox2.Text <> "" And TextBox2.Text.Length > 3 Then
            ' Mid$ from position flen returns just the last character, so "C:\data\" (8 chars)
            ' yields "\" and passes, while "C:\data" fails.
            If Mid$(TextBox2.Text, flen) = "\" Then
                newfolder &= TextBox2.Text.Trim
                testfile = newfolder & "TESTOPTION12.txt"
                ' The folder is accepted only if the test file can be read back as "TEST". At this
                ' point errmessage can be filled only by GetFileContents.
                SaveTextToFile("TEST", testfile, errmessage)
                datafromfile = GetFileContents(testfile, errmessage)

                If errmessage = "" And datafromfile = "TEST" Then
                    My.Settings.newdirect = newfolder
                    My.Settings.Save()

                    MsgBox("Success! Working directory changed to " & newfolder & " You may have to copy files from old location unless you are starting a new database")
                    morestock = False
                    opt8flag = False
                    opt11flag = False
                    Dim firstdate As DateTime = Today
                    Dim testdate As Date = Today
                    ' For a missing stock.txt, GetCreationTime returns a fixed placeholder time
                    ' centuries in the past, so adding 100 years still leaves it before today and
                    ' firstrun becomes True. An existing file's creation time plus 100 years lies
                    ' in the future, giving False.
                    firstdate = File.GetCreationTime(My.Settings.newdirect & "stock.txt")
                    If testdate < firstdate.AddYears(100) Then
                        My.Settings.firstrun = False
                        My.Settings.Save()
                    Else
                        My.Settings.firstrun = True
                        My.Settings.Save()
                    End If
                    Dim firstused As String = ""

                    If My.Settings.firstrun Then   'test to see if this is the first time this program has been run
                        firstused = MsgBox("Please confirm this is the first time you've run this program to current data folder as it will create a blank new database in which to add stock", vbYesNo)
                        ' Confirming a new database leaves datafromfile empty, so the write below
                        ' creates an empty stock.txt with zero items, and invoice numbering starts
                        ' at 12000001.
                        If firstused = vbYes Then
                            datafromfile = ""
                            SaveTextToFile("12000001", My.Settings.newdirect & "NextInvoiceNo.txt", errmessage)
                            My.Settings.firstrun = False
                            My.Settings.Save()
                        Else
                            datafromfile = GetFileContents(My.Settings.newdirect & "stock.txt", errmessage)
                        End If
                    Else
                        datafromfile = GetFileContents(My.Settings.newdirect & "stock.txt", errmessage)
                    End If
                    If errmessage = "" Then
                        ' Writes back what was read, or an empty string for a new database, so
                        ' stock.txt exists in the new folder afterwards.
                        SaveTextToFile(datafromfile, My.Settings.newdirect & "stock.txt", errmessage)
                        ' Each '¦' character counts as one stock item, so text holding three '¦'
                        ' marks stores 3.
                        My.Settings.numberofstockitems = datafromfile.Where(Function(c) c = "¦"c).Count
                        My.Settings.Save()
                    Else
                        MsgBox("Error reading file stock.txt - check it exists and not been deleted")
                    End If

                    ' The form closes whether or not stock.txt could be read.
                    Me.Close()
                Else
                    MsgBox("Unable to save to that folder location")
                End If
            Else
                MsgBox("Working directory end in '\'")
            End If
        Else
            MsgBox("Working directory must contain at least 4 chars and end in '\'")
        End If


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The new password must be at least 5 characters long and typed identically in both boxes
        ' before it replaces the stored setting.
        If TextBox3.Text <> "" And TextBox4.Text <> "" And TextBox3.Text.Length > 4 And TextBox3.Text = TextBox4.Text Then
            My.Settings.passwd = TextBox3.Text
            My.Settings.Save()
            MsgBox("Password changed successfully!")
        Else
            MsgBox("New password must be greater than 4 chars and the same")
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
