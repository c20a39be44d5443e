Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Shell
Imports TALMEBEX.ClinicServices.AdvancedSearch

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test's forms on one UI thread, as the shell does, and reaches the screen's controls
''' and handlers the way a user's clicks do.
''' </summary>
Public Module Ui
    ''' <summary>
    ''' Holds the work for the single UI thread, and each Run adds one item.
    ''' </summary>
    Private ReadOnly _queue As New BlockingCollection(Of Action)()
    ''' <summary>
    ''' Created by the first Run and reused by every later test, so all forms live on one thread.
    ''' The assembly attribute above stops tests from running in parallel.
    ''' </summary>
    Private _thread As Thread

    Public Sub Run(ByVal test As Action)
        ' The lock lets only one caller see _thread as Nothing, so a single thread is ever
        ' started.
        SyncLock _queue
            If _thread Is Nothing Then
                _thread = New Thread(Sub()
                                         For Each work As Action In _queue.GetConsumingEnumerable()
                                             work()
                                         Next
                                     End Sub)
                ' As a background thread it does not keep the test process alive while it waits on
                ' the queue.
                _thread.IsBackground = True
                ' Windows Forms and modal dialogs need a single-threaded apartment, and the
                ' apartment has to be set before Start.
                _thread.SetApartmentState(ApartmentState.STA)
                _thread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            ' The exception is stored instead of thrown, because an escaping exception would end
            ' the loop and the only UI thread with it.
            _queue.Add(Sub()
                           Try
                               test()
                           Catch ex As Exception
                               failure = ex
                           Finally
                               ' Every open form is disposed after each test, pass or fail, so the
                               ' next test starts with none. The list is copied first because
                               ' disposing changes OpenForms.
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   f.Dispose()
                               Next
                               done.Set()
                           End Try
                       End Sub)
            done.Wait()
        End Using
        ' Rethrows the failure on the test runner's thread with its original stack trace.
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The shell started and shown, with the Advanced Search screen opened from its menu.</summary>
    Public Function OpenScreen(ByRef shell As ShellForm) As AdvancedSearch
        shell = Program.Start()
        shell.Show()
        shell.AdvancedSearchClick(Nothing, EventArgs.Empty)
        Application.DoEvents()
        ' Last() picks the most recently added screen when the workspace holds more than one.
        Return shell.MainWorkspace.Controls.OfType(Of AdvancedSearch)().Last()
    End Function

    ''' <summary>The open form of type T, also when it sits inside another window.</summary>
    Public Function OpenForm(Of T As Form)() As T
        ' Walks breadth-first: the list starts with the open forms and grows with each visited
        ' control's children, so a form docked inside another window is found. The walk ends when
        ' the index passes the end, and disposed matches are skipped.
        Dim all As New List(Of Control)(Application.OpenForms.Cast(Of Control)())
        For i As Integer = 0 To Integer.MaxValue
            If i >= all.Count Then Return Nothing
            If TypeOf all(i) Is T AndAlso Not all(i).IsDisposed Then Return CType(all(i), T)
            all.AddRange(all(i).Controls.Cast(Of Control)())
        Next
        Return Nothing
    End Function

    Public Function Field(Of T)(ByVal target As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        ' Properties are checked first, because WithEvents fields show up as properties. Otherwise
        ' the field itself is read, and an unknown name fails with NullReferenceException.
        Dim withEventsField As PropertyInfo = target.GetType().GetProperty(name, flags)
        If withEventsField IsNot Nothing Then Return CType(withEventsField.GetValue(target, Nothing), T)
        Return CType(target.GetType().GetField(name, flags).GetValue(target), T)
    End Function

    ''' <summary>Types the names into the screen and presses Search.</summary>
    Public Sub Search(ByVal screen As AdvancedSearch, ByVal lastName As String, Optional ByVal firstName As String = "")
        Field(Of TextBox)(screen, "txtLastName").Text = lastName
        Field(Of TextBox)(screen, "txtFirstName").Text = firstName
        Click(Field(Of Button)(screen, "btnSearch"))
    End Sub

    ''' <summary>The shown values of one grid column, top to bottom.</summary>
    Public Function Cells(ByVal screen As AdvancedSearch, ByVal column As String) As List(Of String)
        ' Convert.ToString turns an empty cell's Nothing into "", so blank cells compare as empty
        ' strings.
        Return Field(Of DataGridView)(screen, "grdAdvancedSearch").Rows.Cast(Of DataGridViewRow)() _
            .Select(Function(r) Convert.ToString(r.Cells(column).Value)).ToList()
    End Function

    Public Function Messages(ByVal shell As ShellForm) As List(Of String)
        Return shell.lstMessages.Items.Cast(Of String)().ToList()
    End Function

    Public Function MessageText(ByVal number As Integer, Optional ByVal label As String = "") As String
        ' Every "{0}" is replaced with the label. With the default label the placeholder simply
        ' disappears.
        Return New ClinicServer.ErrorMessageStandIn().GetErrorMessage(number).PublicErrorDc.Replace("{0}", label)
    End Function

    Public Sub Click(ByVal button As Button)
        ' DoEvents lets work queued by the click's handlers finish before the test reads the
        ' screen.
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Raises the grid's CellContentClick as a click on the cell does.</summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal column As String, ByVal row As Integer)
        ' OnCellContentClick is protected, so it is invoked through reflection. This raises the
        ' same event a real click on the cell would.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic) _
            .Invoke(grid, New Object() {New DataGridViewCellEventArgs(grid.Columns(column).Index, row)})
        Application.DoEvents()
    End Sub

    ''' <summary>Answers every message box that opens while it runs, and records their captions.</summary>
    Public Function AnswerMessageBoxes(ByVal answer As DialogResult, ByVal captions As List(Of String)) As Windows.Forms.Timer
        ' The timer ticks on the UI thread even inside a modal box's message loop, so it can find
        ' the box. Setting DialogResult on the modal form closes it with that answer. Callers wrap
        ' it in Using, and disposing the timer stops it.
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                                           captions.Add(f.Text)
                                           f.DialogResult = answer
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function
End Module
