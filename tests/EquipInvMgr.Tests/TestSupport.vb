<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes every message box as it opens, answering it from the given answers (OK when none are
''' left) and recording its text. A modal screen that opens is handed to OnScreen, then closed.
''' Two WinForms timers do it: they tick inside the modal loops, one for message boxes and one for
''' screens, so a message box that a screen action opens is closed too. A screen is handed over
''' once, so a Dialogs made inside OnScreen takes the next screen that opens.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Screens As New List(Of Form)
    Public OnScreen As Action(Of Form)
    Private Shared ReadOnly handedOver As New HashSet(Of Form)
    Private ReadOnly answers As Queue(Of DialogResult)
    Private WithEvents messageTimer As New Timer With {.Interval = 20}
    Private WithEvents screenTimer As New Timer With {.Interval = 50}

    Public Sub New(ParamArray answers() As DialogResult)
        Me.answers = New Queue(Of DialogResult)(answers)
        messageTimer.Start()
        screenTimer.Start()
    End Sub

    Private Sub messageTimer_Tick(sender As Object, e As EventArgs) Handles messageTimer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
            box.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
        Next
    End Sub

    Private Sub screenTimer_Tick(sender As Object, e As EventArgs) Handles screenTimer.Tick
        For Each screen As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso TypeOf f Is MELTENEX0000 AndAlso Not handedOver.Contains(f)).ToArray()
            handedOver.Add(screen)
            Screens.Add(screen)
            OnScreen?.Invoke(screen)
            If Not screen.IsDisposed AndAlso screen.Visible Then screen.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        messageTimer.Dispose()
        screenTimer.Dispose()
    End Sub
End Class

''' <summary>
''' Shared steps: the settings file, opening screens, key presses, private members, the database
''' and the log.
''' </summary>
Public Module TestSupport
    Public Const ITEM_COLUMNS As String = "category, device, product, maker, section, price, storage, location, location_level, memo"
    Public Const STOCK_COLUMNS As String = "tag_id, category, device, product, maker, serial, storage, location, location_level, status, memo"
    Private ready As Boolean

    ''' <summary>
    ''' The test host has no entry assembly, so the program's shared IniFile cannot name its file
    ''' and shows an error when it is made. Close that error and point the file beside the tests.
    ''' An exception inside a timer tick then fails the test instead of opening a dialog.
    ''' </summary>
    Public Sub Init()
        If ready Then Return
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Using New Dialogs()
            PointIniBesideTests()
        End Using
        ready = True
    End Sub

    ''' <summary>Kept apart from Init: Mono makes MELTENEXCommon when it compiles a method using it.</summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Sub PointIniBesideTests()
        MELTENEXCommon.INI.bErrCheck = False
        MELTENEXCommon.INI.IniFileName = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EquipInvMgr.ini")
    End Sub

    ''' <summary>The program's default form instances (My.Forms).</summary>
    Friend Function Forms() As EquipInvMgr.My.MyProject.MyForms
        Return EquipInvMgr.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Opens the screen through MELTENEXForm as the program does, runs act on it once it shows,
    ''' then closes it. Returns the dialogs seen.
    ''' </summary>
    Public Function Open(Of T As MELTENEX0000)(form As T, act As Action(Of T), answers() As DialogResult, ParamArray args() As Object) As Dialogs
        Using dialogs As New Dialogs(answers) With {.OnScreen = Sub(screen) act(CType(screen, T))}
            MELTENEXForm.ShowMELTENEXForm(form, args)
            Return dialogs
        End Using
    End Function

    ''' <summary>Sends a key through the form's KeyDown, as the keyboard does with KeyPreview on.</summary>
    Public Sub Press(form As Form, key As Keys)
        CallPrivate(form, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>
    ''' Posts the key to the form's focused control (a drop-down box when a screen opens) through
    ''' Mono's message queue, so it reaches the form's KeyDown as a key typed there does.
    ''' </summary>
    Public Sub PressInFocused(form As Form, key As Keys)
        Dim xplat = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim post = xplat.GetMethods(BindingFlags.NonPublic Or BindingFlags.Static).First(Function(m) m.Name = "PostMessage" AndAlso m.GetParameters().Length = 4)
        post.Invoke(Nothing, {form.ActiveControl.Handle, [Enum].ToObject(xplat.Assembly.GetType("System.Windows.Forms.Msg"), &H100), New IntPtr(key), IntPtr.Zero})
        Application.DoEvents()
    End Sub

    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Public Function Cells(grid As DataGridView, column As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(column).FormattedValue)).ToArray()
    End Function

    ''' <summary>Empties the table and inserts the rows (values escaped by SqlDbIf, "" as NULL).</summary>
    Public Sub Seed(table As String, columns As String, ParamArray rows()() As String)
        Dim db As New SqlDbIf(True)
        db.ExecuteSql("DELETE FROM " & table)
        For Each row In rows
            db.ExecuteSql($"INSERT INTO {table} ({columns}) VALUES ({String.Join(", ", row.Select(Function(v) db.sqlStrEsc(v)))})")
        Next
        db.Disconnect()
    End Sub

    Public Function Query(sql As String) As DataTable
        Dim db As New SqlDbIf(True)
        Dim dt As New DataTable
        db.GetDataAll(dt, sql)
        db.Disconnect()
        Return dt
    End Function

    Public Function Column(dt As DataTable, name As String) As String()
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) r(name).ToString()).ToArray()
    End Function

    Public Function LogText() As String
        Return IO.File.ReadAllText(IO.Path.Combine(Application.StartupPath, "Log", Now.ToString("yyyyMMdd") & ".log"))
    End Function
End Module
