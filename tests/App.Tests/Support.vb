Imports System.Reflection
Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Rows straight from MariaDB, beside the program, to set up and check the tests.</summary>
Public Module Db
    Public ReadOnly Property ConnectionString As String =
        "Server=127.0.0.1;Port=" & If(Environment.GetEnvironmentVariable("MARIADB_PORT"), "13306") &
        ";User ID=app;Password=app;Database=servicecards;AllowUserVariables=true"

    Public Sub Exec(sql As String, ParamArray args() As Object)
        Using c As New MySqlConnection(ConnectionString)
            c.Open()
            Using cmd As New MySqlCommand(sql, c)
                For i = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, args(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Rows(sql As String, ParamArray args() As Object) As DataTable
        Using c As New MySqlConnection(ConnectionString)
            c.Open()
            Using cmd As New MySqlCommand(sql, c)
                For i = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, args(i))
                Next
                Dim t As New DataTable
                t.Load(cmd.ExecuteReader())
                Return t
            End Using
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray args() As Object) As Object
        Dim t = Rows(sql, args)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function
End Module

''' <summary>
''' Answers the message boxes and dialogs that a handler opens, from a timer that ticks inside
''' their modal loop, and keeps the text of each message box.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Opened As New List(Of Form)
    ''' <summary>The button a message box is answered with, where it has one ("Yes", "No", "OK").</summary>
    Public Answer As String = "Yes"
    ''' <summary>What is done with any other modal form; closing it is the default.</summary>
    Public OnForm As Action(Of Form) = Sub(f) f.Close()
    Private ReadOnly timer As New Timer With {.Interval = 50}

    Public Sub New()
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
            If Opened.Contains(f) Then Continue For
            Opened.Add(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim b = If(buttons.FirstOrDefault(Function(x) x.Text = Answer), buttons.First())
                b.PerformClick()
            Else
                OnForm(f)
            End If
        Next
    End Sub

    Public ReadOnly Property Last As String
        Get
            Return Messages.LastOrDefault()
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub
End Class

''' <summary>Opens the program's screens the way its start does.</summary>
Public Module Screens
    ''' <summary>Clicks the main window's button for a screen and returns the form it opened.</summary>
    Public Function Open(Of T As Form)(caption As String) As T
        Start.ReadSettings()
        Dim port = Environment.GetEnvironmentVariable("TDS_PORT")
        If port IsNot Nothing Then commonUser.Common.conn = commonUser.Common.conn.Replace(",14330;", "," & port & ";")
        ' Mono's engine-less WebBrowser keeps one flag for all browsers, which any browser's disposal,
        ' finalizers included, clears; a new browser navigating after that throws. Earlier screens
        ' are finalized here, before the new one is made.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim main As New frm_main
        main.Show()
        main.Controls(0).Controls.OfType(Of Button).First(Function(b) b.Text = caption).PerformClick()
        Return Application.OpenForms.OfType(Of T).Single()
    End Function

    ''' <summary>Calls a handler of the form that no button click reaches (Leave, KeyPress, ...).</summary>
    Public Sub Raise(target As Object, handler As String, Optional e As EventArgs = Nothing)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).
            Invoke(target, {target, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Closes every screen, so that the next test starts from the main window again.</summary>
    Public Sub CloseAll()
        Using New Dialogs ' closing validates a control, which may ask and open a dialog
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
        End Using
    End Sub
End Module
