Imports System.Reflection
Imports Simple_Stock_Control

''' <summary>
''' What every test needs: a data folder of its own, a timer that answers the program's message
''' boxes and hands on the dialogs it opens, the printer's output, and the forms disposed at the end.
''' </summary>
Public MustInherit Class ShopTest
    Implements IDisposable

    Friend Shared ReadOnly Settings As Simple_Stock_Control.My.MySettings = Simple_Stock_Control.My.MySettings.Default
    ''' <summary>The texts of the message boxes seen, in order.</summary>
    Protected Said As New List(Of String)
    Private Seen As New List(Of Form)

    ''' <summary>Makes a new data folder holding stock.txt and points the program at it.</summary>
    Protected Function NewShop(stock As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "/"
        Directory.CreateDirectory(folder)
        File.WriteAllText(folder & "stock.txt", stock)
        Settings.newdirect = folder
        Settings.numberofstockitems = stock.Split("¦"c).Length - 1
        Settings.passwd = "12345"
        Return folder
    End Function

    Protected Function Stock() As String
        Return File.ReadAllText(Settings.newdirect & "stock.txt")
    End Function

    ''' <summary>
    ''' Runs act while message boxes are answered with answer(text) (OK when none is given) and
    ''' each form that opens meanwhile is handed to dialog.
    ''' </summary>
    Protected Sub Answering(act As Action, Optional answer As Func(Of String, DialogResult) = Nothing, Optional dialog As Action(Of Form) = Nothing)
        Dim failure As Exception = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Try
                    For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList()
                        If Seen.Contains(f) Then Continue For
                        Seen.Add(f)
                        If f.GetType().Name = "MessageBoxForm" Then
                            Dim text As String = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                            Said.Add(text)
                            f.DialogResult = If(answer Is Nothing, DialogResult.OK, answer(text))
                        ElseIf dialog IsNot Nothing Then
                            dialog(f)
                        End If
                    Next
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>Shows form as the menu's ShowDialog would (Load runs) and answers its messages.</summary>
    Protected Function Open(Of T As Form)(form As T, Optional answer As Func(Of String, DialogResult) = Nothing) As T
        Seen.Add(form)
        Answering(Sub() form.Show(), answer)
        Return form
    End Function

    Protected Sub Click(button As Button, Optional answer As Func(Of String, DialogResult) = Nothing, Optional dialog As Action(Of Form) = Nothing)
        Answering(Sub() button.PerformClick(), answer, dialog)
    End Sub

    ''' <summary>
    ''' Runs act while file is open in another program that lets it be read but not written. Mono
    ''' empties the file on a refused write, so tests check what the program does, not its text.
    ''' </summary>
    Protected Shared Sub Locked(file As String, act As Action)
        Using New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.Read)
            act()
        End Using
    End Sub

    Protected Shared Function Yes(text As String) As DialogResult
        Return DialogResult.Yes
    End Function

    Protected Shared Function No(text As String) As DialogResult
        Return DialogResult.No
    End Function

    ''' <summary>Runs act and returns the text of the PDF that the cups-pdf printer writes for it.</summary>
    Protected Function Printout(act As Action) As String
        Dim folder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Directory.CreateDirectory(folder)
        Dim before As String() = Directory.GetFiles(folder)
        act()
        For wait = 1 To 120
            Threading.Thread.Sleep(500)
            Dim pdf As String = Directory.GetFiles(folder).Except(before).FirstOrDefault()
            If pdf IsNot Nothing Then
                Threading.Thread.Sleep(1500)
                Dim pdftotext As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text As String = pdftotext.StandardOutput.ReadToEnd()
                pdftotext.WaitForExit()
                Return text
            End If
        Next
        Return "no printout"
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For i = Seen.Count - 1 To 0 Step -1
            Seen(i).Dispose()
        Next
    End Sub
End Class
