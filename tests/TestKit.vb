Imports System.Data.SqlClient
Imports System.Linq
Imports System.Reflection
Imports vmmanager

''' <summary>
''' Test helpers: the program's own connection to the SQL Server stand-in that the test command starts,
''' and answers to the program's modal dialogs (message boxes and forms shown with ShowDialog).
''' </summary>
Public Module TestKit
    ''' <summary>Texts of the message boxes shown so far, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly OnForms As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly Seen As New HashSet(Of Form)
    <ThreadStatic> Private Watch As Timer

    ''' <summary>Points the program's settings at the stand-in and connects as the program does.</summary>
    Public Sub Connect()
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPATH", "127.0.0.1")
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASEPORT", If(Environment.GetEnvironmentVariable("DATABASEPORT"), "49512"))
        Reg_Set_Value("SOFTWARE", REGKEY_APPNAME, "DATABASENAME", "CARDDB_999")
        ' closing the main window (funcDatabaseClose) leaves no connection object: make one as the program starts with
        If OleCon Is Nothing Then OleCon = Activator.CreateInstance(GetType(modDatabase).GetField("OleCon").FieldType)
        DbConnectStatus = funcDataBaseConnect()
        Assert.True(DbConnectStatus)
        Uid = "user" : Ups = "1111" : Unm = "관리자" : Ups_FIRST_PASS_CHANGED = True
        StartWatch()
    End Sub

    ''' <summary>Answers for the next message boxes, in order; with none queued, OK (or the first button) is pressed.</summary>
    Public Sub Answer(ParamArray results() As DialogResult)
        For Each r In results : Answers.Enqueue(r) : Next
        StartWatch()
    End Sub

    ''' <summary>Runs act once on the next form of type T that opens (e.g. a search form shown with ShowDialog).</summary>
    Public Sub OnForm(Of T As Form)(act As Action(Of T))
        OnForms.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(CType(f, T))))
        StartWatch()
    End Sub

    ''' <summary>Answers the next open or save file dialog with a path, typed into its name box and confirmed.</summary>
    Public Sub AnswerFile(path As String)
        Dim t = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
        OnForms.Add(New KeyValuePair(Of Type, Action(Of Form))(t, Sub(f)
            Dim d = t.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
            Dim c = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d)
            CType(c("fileNameComboBox"), ComboBox).Text = path
            CType(c("openSaveButton"), Button).PerformClick()
        End Sub))
        StartWatch()
    End Sub

    ''' <summary>The last message box text, or "" when none was shown.</summary>
    Public Function LastMessage() As String
        Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
    End Function

    ''' <summary>One value of a query, read on a connection of its own.</summary>
    Public Function Scalar(sql As String, ParamArray args() As Object) As Object
        Using c As New SqlConnection(SqlConnectString.ConnectionString), cmd As New SqlCommand(sql, c)
            For i = 0 To args.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, args(i)) : Next
            c.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Shows a form as the menu does and lets its Load run.</summary>
    Public Function Open(Of T As Form)(f As T) As T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Clicks a button of a form (or presses a menu item) by its name.</summary>
    Public Sub Click(owner As Control, name As String)
        CType(owner.Controls.Find(name, True)(0), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub StartWatch()
        If Watch IsNot Nothing Then Return
        Watch = New Timer With {.Interval = 50}
        AddHandler Watch.Tick, AddressOf Tick
        Watch.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Seen.Contains(f) OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Seen.Add(f)
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim want = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
                Dim b = If(buttons.FirstOrDefault(Function(x) x.Text = want.ToString()), buttons(0))
                b.PerformClick()
            Else
                Dim h = OnForms.FirstOrDefault(Function(p) p.Key Is f.GetType())
                ' A form's Load may still wait on a message box of its own: answer that first.
                If h.Key Is Nothing OrElse Application.OpenForms.Cast(Of Form).Any(Function(x) x.Visible AndAlso x.GetType().Name = "MessageBoxForm" AndAlso Not Seen.Contains(x)) Then Continue For
                Seen.Add(f)
                OnForms.Remove(h)
                ' Run outside this Tick, so that message boxes the action opens are answered by the next ticks.
                f.BeginInvoke(New Action(Sub() h.Value.Invoke(f)))
            End If
        Next
    End Sub
End Module
