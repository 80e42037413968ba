Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test shares: a database made fresh from db/schema.sql, the one thread the forms
''' live on, the main window's menu, and the program's message boxes, which are answered and
''' recorded.
''' </summary>
Public MustInherit Class UITest
    Implements IDisposable

    Private Shared ReadOnly work As New BlockingCollection(Of Action)
    Private Shared uiThread As Thread
    ''' <summary>The texts of the message boxes shown, in order.</summary>
    Protected ReadOnly Messages As New List(Of String)
    ''' <summary>The button a message box that asks a question is answered with.</summary>
    Protected Answer As DialogResult = DialogResult.Yes
    Private Shared created As Boolean
    Private watcher As System.Windows.Forms.Timer

    Protected Sub New()
        If Not created Then
            OnServer("DROP DATABASE IF EXISTS {0} WITH (FORCE); CREATE DATABASE {0}")
            created = True
        End If
        UDB.Execute("DROP SCHEMA public CASCADE; CREATE SCHEMA public")
        Dim schema As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../db/schema.sql"))
        UDB.Execute(schema)
        OnUI(Sub()
                 frmMain.SignIn()
                 watcher = New System.Windows.Forms.Timer With {.Interval = 20}
                 AddHandler watcher.Tick, AddressOf AnswerMessages
                 watcher.Start()
             End Sub)
    End Sub

    ''' <summary>Runs a statement on the server's "postgres" database; {0} in it is the program's database.</summary>
    Protected Shared Sub OnServer(ByVal sql As String)
        Dim builder As New NpgsqlConnectionStringBuilder(Configuration.ConfigurationManager.ConnectionStrings("Catalogue").ConnectionString)
        Dim database As String = builder.Database
        builder.Database = "postgres"
        Using cn As New NpgsqlConnection(builder.ConnectionString), cmd As New NpgsqlCommand(String.Format(sql, database), cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs the test's body on the forms' thread.</summary>
    Protected Sub OnUI(ByVal body As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(Sub()
                                          For Each a As Action In work.GetConsumingEnumerable()
                                              a()
                                          Next
                                      End Sub) With {.IsBackground = True}
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private ReadOnly onShown As New List(Of KeyValuePair(Of Type, Action(Of Form)))

    ''' <summary>Runs the action on the next form of type T that is shown (a dialog the screen opens), once.</summary>
    Protected Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        onShown.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
    End Sub

    Private Sub AnswerMessages(ByVal sender As Object, ByVal e As EventArgs)
        For Each pending In onShown.ToList()
            Dim shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType() Is pending.Key AndAlso f.Visible AndAlso f.Modal)
            If shown IsNot Nothing Then
                onShown.Remove(pending)
                shown.BeginInvoke(pending.Value, shown)
            End If
        Next
        For Each box As frmThongbao In Application.OpenForms.OfType(Of frmThongbao)().ToList()
            If box.Visible AndAlso box.DialogResult = DialogResult.None Then
                Messages.Add(box.lblMessage.Text)
                Dim buttons = box.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of Button)()
                box.DialogResult = If(buttons.Any(Function(b) b.DialogResult = Answer), Answer, buttons.First().DialogResult)
            End If
        Next
    End Sub

    ''' <summary>Opens a screen as the main window does, by its menu item, and returns it.</summary>
    Protected Function Open(Of T As Form)(ByVal menuText As String) As T
        Return CType(Open(menuText), T)
    End Function

    Protected Function Open(ByVal menuText As String) As Form
        Dim main As New frmMain
        main.Show()
        Dim item As ToolStripItem = main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.Cast(Of ToolStripItem)()).Single(Function(i) i.Text = menuText)
        item.PerformClick()
        Application.DoEvents()
        Return main.OwnedForms.Single()
    End Function

    ''' <summary>A control, button or column of a form, by its name.</summary>
    Protected Shared Function Item(ByVal frm As Form, ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
        Dim p As PropertyInfo = frm.GetType().GetProperty(name, flags)
        Return If(p IsNot Nothing, p.GetValue(frm), frm.GetType().GetField(name, flags).GetValue(frm))
    End Function

    Protected Shared Sub Click(ByVal frm As Form, ByVal button As String)
        CType(Item(frm, button), ToolStripItem).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Fills controls by name: a text box's text, a check box's or radio button's state, a combo's value, a date.</summary>
    Protected Shared Sub Fill(ByVal frm As Form, ByVal ParamArray pairs() As Object)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            Dim c As Object = Item(frm, CStr(pairs(i)))
            If TypeOf c Is CheckBox OrElse TypeOf c Is RadioButton Then
                c.Checked = pairs(i + 1)
            ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DataSource IsNot Nothing Then
                c.SelectedValue = pairs(i + 1)
            ElseIf TypeOf c Is DateTimePicker Then
                c.Value = pairs(i + 1)
            Else
                c.Text = pairs(i + 1)
            End If
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>The values of a grid column, in grid order.</summary>
    Protected Shared Function Column(ByVal grid As DataGridView, ByVal name As String) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(name).Value)).ToList()
    End Function

    ''' <summary>Makes the first row whose cell in the column holds the value the grid's current one, as a click on it does.</summary>
    Protected Shared Sub SelectRow(ByVal grid As DataGridView, ByVal column As String, ByVal value As String)
        MakeCurrent(grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(column).Value) = value))
    End Sub

    ''' <summary>Makes the first row whose data matches the grid's current one.</summary>
    Protected Shared Sub SelectWhere(ByVal grid As DataGridView, ByVal match As Func(Of DataRowView, Boolean))
        MakeCurrent(grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) match(CType(r.DataBoundItem, DataRowView))))
    End Sub

    Private Shared Sub MakeCurrent(ByVal row As DataGridViewRow)
        row.DataGridView.CurrentCell = row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        Application.DoEvents()
    End Sub

    ''' <summary>Raises a control's event through its protected On... method, as the user's mouse or keys would.</summary>
    Protected Shared Sub Invoke(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {args})
        Application.DoEvents()
    End Sub

    ''' <summary>The rows of a query, each as its values joined by commas.</summary>
    Protected Shared Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As String()
        Return UDB.SelectTable(sql, values).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray)).ToArray()
    End Function

    ''' <summary>The texts a bound combo offers.</summary>
    Protected Shared Function Texts(ByVal cbo As ComboBox) As String()
        Return cbo.Items.Cast(Of DataRowView)().Select(Function(r) r(1).ToString()).ToArray()
    End Function

    Protected Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Dim dt As DataTable = UDB.SelectTable(sql, values)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUI(Sub()
                 watcher.Dispose()
                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                     f.Close()
                 Next
             End Sub)
    End Sub
End Class
