Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the tests' steps on one UI thread (the program's default form instances belong to the
''' thread that made them), answers the program's message boxes and records their text, and
''' gives each test a fresh database and fresh forms.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly thread As Thread = StartThread()
    ''' <summary>Texts of the message boxes shown since the last Reset.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button that answers the message boxes (None: they are only closed).</summary>
    Public Answer As DialogResult = DialogResult.None

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Runs the step on the UI thread, closing any message box it shows.</summary>
    Public Sub Run(stepToRun As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Dim timer As New System.Windows.Forms.Timer With {.Interval = 30}
                         AddHandler timer.Tick, AddressOf CloseMessageBoxes
                         timer.Start()
                         Try
                             stepToRun()
                             Application.DoEvents()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             timer.Dispose()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        For Each frm In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType().Name = "MessageBoxForm" Then
                Dim field = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(CStr(field.GetValue(frm)))
                If Answer = DialogResult.None Then frm.Close() Else frm.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>Raises a control's event as a user would (OnClick, OnDoubleClick, OnLeave...).</summary>
    Public Sub Raise(control As Control, method As String, Optional args As EventArgs = Nothing)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {If(args, EventArgs.Empty).GetType()}, Nothing).Invoke(control, {If(args, EventArgs.Empty)})
    End Sub

    Public Sub Click(control As Control)
        Raise(control, "OnClick")
    End Sub

    ''' <summary>Disposes every default form instance and reloads the database from db/.</summary>
    Public Sub Reset()
        Run(Sub()
                Dim forms = WELROTIX.My.MyProject.Forms
                For Each p In forms.GetType().GetProperties().Where(Function(x) GetType(Form).IsAssignableFrom(x.PropertyType))
                    p.SetValue(forms, Nothing)
                Next
                Messages.Clear()
                Answer = DialogResult.None
            End Sub)
        Db.Load()
    End Sub
End Module

''' <summary>The test database: the schema of db/ loaded afresh, and plain SQL for the tests' own rows.</summary>
Public Module Db
    Public ReadOnly Root As String = FindRoot()
    ''' <summary>The program's database, or another one named by WELROTIX_DB so that test runs may share a server.</summary>
    Public ReadOnly Name As String = If(Environment.GetEnvironmentVariable("WELROTIX_DB"), "welrotix_contabasic")

    Private Function FindRoot() As String
        Dim d = AppDomain.CurrentDomain.BaseDirectory
        While Not IO.Directory.Exists(IO.Path.Combine(d, "db"))
            d = IO.Path.GetDirectoryName(d.TrimEnd(IO.Path.DirectorySeparatorChar))
        End While
        Return d
    End Function

    Public Function Open(Optional database As String = Nothing) As MySqlConnection
        Dim c As New MySqlConnection("datasource=localhost;port=3306;username=root;password=CHANGE_ME;database=" & If(database, Name) & ";AllowUserVariables=true")
        c.Open()
        Return c
    End Function

    Public Sub Load()
        Using c = Open("mysql")
            Exec(c, "DROP DATABASE IF EXISTS " & Name)
            Dim schema = IO.File.ReadAllText(IO.Path.Combine(Root, "db", "schema.sql")).Replace("welrotix_contabasic", Name)
            Call New MySqlScript(c, schema).Execute()
            Call New MySqlScript(c, IO.File.ReadAllText(IO.Path.Combine(Root, "db", "admin.sql"))).Execute()
        End Using
    End Sub

    Private Sub Exec(c As MySqlConnection, sql As String)
        Using cmd As New MySqlCommand(sql, c)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Runs a statement with @p0, @p1... taken from the values; returns the last insert id.</summary>
    Public Function Exec(sql As String, ParamArray values() As Object) As Long
        Using c = Open(), cmd = Command(c, sql, values)
            cmd.ExecuteNonQuery()
            Return cmd.LastInsertedId
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using c = Open(), cmd = Command(c, sql, values)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function Command(c As MySqlConnection, sql As String, values() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, c)
        For i = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd
    End Function
End Module

''' <summary>Takes a test through the login and the branch choice, as a user does.</summary>
Friend Module Session
    ''' <summary>The program's default form instances (of the UI thread).</summary>
    Friend ReadOnly Property F As WELROTIX.My.MyProject.MyForms
        Get
            Return WELROTIX.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Logs in; unless told not to, the day first gets a rate if it has none, so that the branch list follows.</summary>
    Public Sub Login(Optional user As String = "admin", Optional password As String = "admin", Optional withRate As Boolean = True)
        If withRate Then Db.Exec("INSERT INTO tblcambio (fecha, cambiodolar) SELECT CURDATE(), 36.5 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM tblcambio WHERE fecha=CURDATE())")
        F.Frmacceso.Show()
        F.Frmacceso.bdato.Text = Db.Name
        F.Frmacceso.TextBox1.Text = user
        F.Frmacceso.TextBox2.Text = password
        Click(F.Frmacceso.Button1)
    End Sub

    Public Sub ChooseBranch(Optional id As Integer = 1)
        F.frmselesucur.ListBox1.SelectedValue = id
        Click(F.frmselesucur.Button1)
    End Sub

    ''' <summary>Logs in, chooses branch 1 and clicks the main menu's button of a module.</summary>
    Public Sub OpenMenu(button As Func(Of WELROTIX.Frmmain, Button))
        Login()
        ChooseBranch()
        Click(button(F.Frmmain))
    End Sub
End Module
