Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test as a user would on a fresh data file: on its own UI thread (so the program's
''' default form instances are new), answering message boxes and modal dialogs as they come.
''' </summary>
Public Module UI
    ''' <summary>The text of every message box shown during the current test, in order.</summary>
    Public Messages As New List(Of String)
    Private ReadOnly Replies As New Queue(Of Object)

    ''' <summary>Runs body on a new UI thread with a fresh data.mdb beside the program.</summary>
    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
                                    FreshDatabase()
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    ' Disposed here, on the thread that made them: left to the finalizer, Mono's
                                    ' X11 and GDI+ calls from another thread now and then corrupt the heap.
                                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                        f.Dispose()
                                    Next
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Starts the program as a user does: the main menu opens at the activation screen, Skip
    ''' (confirmed) leads to the wedding details, and Next with the names and a date, wedding days
    ''' ahead, shows the menu, which is returned.
    ''' </summary>
    Public Function Start(Optional ByVal weddingInDays As Integer = 100) As frmMainMenu
        Dim menu = PrireVel.My.MyProject.Forms.frmMainMenu
        Open(menu)
        Answer("Yes")
        Click(menu.btnSkip)
        menu.txtBride.Text = "Anna"
        menu.txtGroom.Text = "Ben"
        menu.datWedding.Checked = True
        menu.datWedding.Value = Today.AddDays(weddingInDays)
        Click(menu.Button1)
        Return menu
    End Function

    ''' <summary>
    ''' A new data file made from the program's schema where frmMainMenu looks for it: beside the
    ''' running executable, which under dotnet test is the test host.
    ''' </summary>
    Public Sub FreshDatabase()
        Dim file = Path.Combine(Application.StartupPath, "data.mdb")
        If System.IO.File.Exists(file) Then System.IO.File.Delete(file)
        Using cnn As New SqliteConnection("Data Source=" & file & ";Version=3")
            cnn.Open()
            Using cmd = cnn.CreateCommand()
                cmd.CommandText = System.IO.File.ReadAllText(Path.Combine(Path.GetDirectoryName(New Uri(GetType(UI).Assembly.CodeBase).LocalPath), "schema.sql"))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        gsDBFile = file
        gsReportPath = Application.StartupPath & "\reports\"
        gbRemindersDone = False
        gbReturnToMenu = True
        Messages.Clear()
        Replies.Clear()
    End Sub

    ''' <summary>Runs a SQL statement on the test's data file (to arrange or check what is stored).</summary>
    Public Function Query(ByVal sql As String) As DataTable
        Dim table As New DataTable
        Using adapter As New SqliteDataAdapter(sql, "Data Source=" & gsDBFile.Replace("\", "/") & ";Version=3")
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Queues the answers to the next message boxes ("OK", "Yes", "No", "Cancel") or modal forms
    ''' (an Action(Of Form) that works the form), in the order they will appear.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray replies() As Object)
        For Each r In replies
            UI.Replies.Enqueue(r)
        Next
    End Sub

    ''' <summary>Does action with the message box and modal-dialog answerer running.</summary>
    Public Sub Act(ByVal action As Action)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick, AddressOf AnswerOpenDialogs
            timer.Start()
            action()
            Application.DoEvents()
        End Using
    End Sub

    ''' <summary>Clicks a control's button as a user does, with the answerer running.</summary>
    Public Sub Click(ByVal button As Control)
        Act(Sub()
                If TypeOf button Is Button Then
                    DirectCast(button, Button).PerformClick()
                Else
                    button.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
                End If
            End Sub)
    End Sub

    ''' <summary>Shows a form and lets its Load event run (and Activated, where a window manager raises it).</summary>
    Public Sub Open(ByVal form As Form)
        Act(Sub()
                form.Show()
                form.Activate()
                Application.DoEvents()
            End Sub)
    End Sub

    Private Sub AnswerOpenDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If Replies.Count = 0 Then Throw New InvalidOperationException("Unanswered dialog: " & f.Text & " " & MessageText(f))
            Dim reply = Replies.Dequeue()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(MessageText(f))
                Dim button = f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = CStr(reply))
                button.PerformClick()
            Else
                DirectCast(reply, Action(Of Form))(f)
            End If
        Next
    End Sub

    Private Function MessageText(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(f)))
    End Function
End Module
