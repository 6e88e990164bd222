Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs test bodies on one thread with a message loop, as the program's forms expect, reaches the
''' program's private members and default form instances, and answers its message boxes.
''' </summary>
Public Module Harness

    Private ReadOnly Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static
    Private uiForm As Form
    Private ReadOnly uiLock As New Object

    Public ReadOnly Property NntpPort As Integer
        Get
            Return CInt(Environment.GetEnvironmentVariable("UMP_NNTP_PORT"))
        End Get
    End Property

    ''' <summary>Runs the body on the UI thread and rethrows what it throws.</summary>
    Public Sub Ui(ByVal body As Action)
        SyncLock uiLock
            If uiForm Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        uiForm = New Form()
                                        Dim h = uiForm.Handle
                                        ready.Set()
                                        Application.Run()
                                    End Sub)
                t.SetApartmentState(ApartmentState.STA)
                t.IsBackground = True
                t.Start()
                ready.WaitOne()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        uiForm.Invoke(Sub()
                          Try
                              body()
                          Catch ex As Exception
                              failure = ex
                          End Try
                      End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' The program's start, frmMain's Load (registry, databases), with the shared connections
    ''' closed first as they are when the program starts.
    ''' </summary>
    Public Sub StartProgram()
        CloseConnections()
        Ui(Sub()
               Dim main = DefaultForm("frmMain")
               CallPrivate(main, "frmMain_Load", main, EventArgs.Empty)
           End Sub)
    End Sub

    ''' <summary>The program's start, unless it has already run in this test run.</summary>
    Public Sub EnsureStarted()
        If cnConfig.ConnectionString = "" Then StartProgram()
    End Sub

    ''' <summary>Closes the program's three shared connections where they are open.</summary>
    Public Sub CloseConnections()
        Ui(Sub()
               For Each cn In {cnConn, cnConfig, cnParts}
                   If cn.State = ConnectionState.Open Then cn.Close()
               Next
           End Sub)
    End Sub

    ''' <summary>The program's default instance of a form (My.Forms).</summary>
    Public Function DefaultForm(ByVal name As String) As Form
        Dim myProject = GetType(UMP.DataAccess).Assembly.GetType("UMP.My.MyProject")
        Dim forms = myProject.GetProperty("Forms", Flags).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name, Flags).GetValue(forms), Form)
    End Function

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim t = If(TypeOf target Is Type, CType(target, Type), target.GetType())
        Dim m = t.GetMethods(Flags).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function GetField(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Flags).GetValue(target)
    End Function

    ''' <summary>
    ''' While the body runs, answers every message box with the given result and returns their
    ''' captions and texts as "caption: text".
    ''' </summary>
    Public Function AnswerMessageBoxes(ByVal answer As DialogResult, ByVal body As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim watcher As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler watcher.Tick, Sub()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                             seen.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
                                             f.DialogResult = answer
                                         End If
                                     Next
                                 End Sub
        watcher.Start()
        Try
            body()
        Finally
            watcher.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' A connection of the program's own database stand-in. The test project sees System.Data's
    ''' OleDb types too, so the program's are reached late-bound.
    ''' </summary>
    Public Function OpenDb(ByVal conName As String) As Object
        Dim cn As Object = Activator.CreateInstance(GetType(UMP.DataAccess).Assembly.GetType("System.Data.OleDb.OleDbConnection"))
        cn.ConnectionString = DataAccess.GetConnectionString(conName)
        cn.Open()
        Return cn
    End Function

    ''' <summary>Runs SQL with positional values on the program's stand-in and returns the rows.</summary>
    Public Function Query(ByVal conName As String, ByVal sql As String, ParamArray values() As Object) As DataTable
        Dim asm = GetType(UMP.DataAccess).Assembly
        Dim cn As Object = OpenDb(conName)
        Try
            Dim cmd As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbCommand"))
            cmd.Connection = cn
            cmd.CommandText = sql
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim table As New DataTable
            Dim adapter As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"))
            adapter.SelectCommand = cmd
            adapter.Fill(table)
            Return table
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>Lets the UI thread's timers and queued messages run for a while.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

End Module
