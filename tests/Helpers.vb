' Test helpers: a page server on 127.0.0.1, a UI thread with the program's own default forms,
' and an answerer that closes message boxes and fills Dialog1 and file dialogs.
Imports System.Runtime.ExceptionServices
Imports URL_Monitor

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class PageServer
    Implements IDisposable
    Private ReadOnly listener As New Net.HttpListener
    Private ReadOnly counts As New Concurrent.ConcurrentDictionary(Of String, Integer)
    Private ReadOnly page As String
    Public ReadOnly Url As String

    Public Sub New(ByVal page As String)
        Me.page = page
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        listener.Prefixes.Add(Url)
        listener.Start()
        Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Serve()
        Try
            Do
                Dim c = listener.GetContext()
                Dim b = Text.Encoding.UTF8.GetBytes(page)
                c.Response.OutputStream.Write(b, 0, b.Length)
                c.Response.Close()
                counts.AddOrUpdate(c.Request.Url.AbsolutePath, 1, Function(k, v) v + 1)
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Public Function Hits(Optional ByVal path As String = "/") As Integer
        Dim n As Integer
        counts.TryGetValue(path, n)
        Return n
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class

Public Module UI
    ' Texts of the message boxes the answerer closed, or the type of any other modal window.
    Public Alerts As New List(Of String)
    ' What Dialog1 and the file dialogs are answered with, in turn.
    Public Answers As New Queue(Of String)
    Private ReadOnly closed As New List(Of Form)

    ' Runs body on a fresh STA thread, so it gets its own default Form1, Form2 and Dialog1.
    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(DirectCast(Sub()
                                Alerts.Clear()
                                Answers.Clear()
                                closed.Clear()
                                ' Gives the thread its message queue, which timers need before they start.
                                Application.DoEvents()
                                Dim answerer As New Windows.Forms.Timer With {.Interval = 50}
                                AddHandler answerer.Tick, AddressOf Answer
                                answerer.Start()
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    answerer.Dispose()
                                    For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                                        f.Dispose()
                                    Next
                                End Try
                            End Sub, ThreadStart))
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' The program's main window, shown as at start (Form1_Load shows the Monitor List).
    Public Function Main() As Form1
        Dim f = URL_Monitor.My.MyProject.Forms.Form1
        f.Show()
        Return f
    End Function

    ' The Monitor List of this thread's program.
    Public Function List() As Form2
        Return URL_Monitor.My.MyProject.Forms.Form2
    End Function

    ' The lines of the Monitor List.
    Public Function Listed() As String()
        Return List().ListBox1.Items.Cast(Of String).ToArray()
    End Function

    ' Builds a monitor as a user does: Contains, Text "sold out", Alert "Found it", then Next.
    Public Sub AddMonitor(ByVal f As Form1, ByVal url As String, Optional ByVal stopFlag As Boolean = False)
        f.TextBox1.Text = url
        f.TextBox2.Text = "1"
        Answers.Enqueue("sold out")
        Answers.Enqueue("Found it")
        f.CheckBox3.Checked = True
        f.Text3.PerformClick()
        f.Action1.Checked = True
        f.Action4.Checked = stopFlag
        f.Button3.PerformClick()
    End Sub

    Public Function Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim limit = DateTime.Now.AddSeconds(seconds)
        While Not done() AndAlso DateTime.Now < limit
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return done()
    End Function

    Public Sub Wait(ByVal seconds As Double)
        Pump(Function() False, seconds)
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToArray()
            If TypeOf f Is Dialog1 Then
                ' Types into the focused control, then clicks OK, which takes the focus as a mouse click does.
                f.ActiveControl.Text = Answers.Dequeue()
                DirectCast(f, Dialog1).OK_Button.Select()
                DirectCast(f, Dialog1).OK_Button.PerformClick()
            ElseIf f.GetType().Name = "DialogForm" Then
                ' Types the answer as the file name and presses Open or Save; Nothing presses Cancel.
                Dim dialog = Field(f, "owner")
                Dim answer = Answers.Dequeue()
                If answer IsNot Nothing Then DirectCast(Field(dialog, "fileNameComboBox", GetType(FileDialog)), ComboBox).Text = answer
                DirectCast(Field(dialog, If(answer Is Nothing, "cancelButton", "openSaveButton"), GetType(FileDialog)), Button).PerformClick()
            Else
                ' A message box under a nested one may need closing again, but counts once.
                If Not closed.Contains(f) Then
                    closed.Add(f)
                    Alerts.Add(If(Field(f, "msgbox_text"), f.GetType().Name))
                End If
                f.Close()
            End If
        Next
    End Sub

    Private Function Field(ByVal o As Object, ByVal name As String, Optional ByVal type As Type = Nothing) As Object
        Dim fi = If(type, o.GetType()).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi Is Nothing, Nothing, fi.GetValue(o))
    End Function

    ' A file in a fresh temporary folder.
    Public Function TempFile(ByVal name As String, Optional ByVal text As String = Nothing) As String
        Dim p = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        If text IsNot Nothing Then File.WriteAllText(p, text)
        Return p
    End Function
End Module
