Imports System.Reflection
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Reaches the forms' private members and makes test schemas with program 1's own setup.</summary>
Public Module Helpers

    Public Const Host As String = "localhost"

    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    ''' <summary>A control (a WithEvents property) or a plain field of a form.</summary>
    Public Function Field(Of T)(target As Object, name As String) As T
        Dim flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim prop = target.GetType().GetProperty(name, flags)
        Return CType(If(prop IsNot Nothing, prop.GetValue(target), target.GetType().GetField(name, flags).GetValue(target)), T)
    End Function

    Public Function NewSchemaName(prefix As String) As String
        Return prefix & "_" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Creates the schema and its tables through program 1's own fncDbSetup; returns its error text.</summary>
    Public Function SetupSchema(schema As String) As String
        Using setup As New CM_Material_Delivery_DBset.frmMain()
            Field(Of TextBox)(setup, "textbSettingSchema").Text = schema
            Return CStr(CallPrivate(setup, "fncDbSetup"))
        End Using
    End Function

    Public Function Query(sql As String, Optional schema As String = "") As DataTable
        Dim table As New DataTable()
        Using da As New MySqlDataAdapter(sql, "server=" & Host & ";port=3306;user id=root;password=pw" & If(schema = "", "", ";database=" & schema))
            da.Fill(table)
        End Using
        Return table
    End Function

    Public Sub DropSchema(schema As String)
        Query("DROP DATABASE IF EXISTS " & schema)
    End Sub

    ''' <summary>Program 2's My.Settings.</summary>
    Public Function Settings() As Configuration.ApplicationSettingsBase
        Dim settingsType = GetType(CM_Material_Delivery_STD.frmMain).Assembly.GetType("CM_Material_Delivery_STD.My.MySettings")
        Return CType(settingsType.GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
    End Function

End Module

''' <summary>Runs code on the next modal window (a dialog or a message box) once it is open.</summary>
Public Module Dialogs

    Public Sub OnNextDialog(act As Action(Of Form), Optional after As Form = Nothing)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f IsNot after)
                If dialog Is Nothing Then Return
                timer.Stop()
                timer.Dispose()
                act(dialog)
            End Sub
        timer.Start()
    End Sub

    Public Function Buttons(parent As Control) As IEnumerable(Of Button)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) If(TypeOf c Is Button, {CType(c, Button)}, Buttons(c)))
    End Function

    ''' <summary>Clicks a button by its text; Mono's message boxes say Yes, No, OK and Cancel.</summary>
    Public Sub ClickButton(dialog As Form, text As String)
        Buttons(dialog).First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>Answers the next message box with OK; the list gets its caption.</summary>
    Public Function OkOnNextMessage(Optional after As Form = Nothing) As List(Of String)
        Dim captions As New List(Of String)
        OnNextDialog(Sub(d)
                         captions.Add(d.Text)
                         ClickButton(d, "OK")
                     End Sub, after)
        Return captions
    End Function

    ''' <summary>Answers the save dialog with a path, then the confirmation that follows with OK.</summary>
    Public Sub SaveAs(path As String, Optional andThen As Action(Of Form) = Nothing)
        OnNextDialog(Sub(d)
                         Dim all As New List(Of Control)
                         Dim pending As New Stack(Of Control)(d.Controls.Cast(Of Control)())
                         While pending.Count > 0
                             Dim c = pending.Pop()
                             all.Add(c)
                             c.Controls.Cast(Of Control)().ToList().ForEach(Sub(child) pending.Push(child))
                         End While
                         all.First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("*")).Text = path
                         ClickButton(d, "Save")
                         OnNextDialog(Sub(m)
                                          ClickButton(m, "OK")
                                          If andThen IsNot Nothing Then andThen(m)
                                      End Sub, d)
                     End Sub)
    End Sub

End Module

Public Module MessageLoop
    ''' <summary>Runs a message loop until it is idle, as the program's own loop does between events.</summary>
    Public Sub Pump()
        Using idle As New Form With {.ShowInTaskbar = False, .Opacity = 0}
            Dim timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       timer.Stop()
                                       idle.Close()
                                   End Sub
            timer.Start()
            idle.ShowDialog()
            timer.Dispose()
        End Using
    End Sub
End Module
