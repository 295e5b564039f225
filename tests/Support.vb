Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's screens in the test process: a fresh copy of the shipped database opened as
''' Sub Main opens it with no item chosen yet, message boxes answered, handlers raised the way the
''' controls raise them.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Sub New()
        Dim copy As String = Path.Combine(Path.GetTempPath(), "EngCalc-" & Guid.NewGuid().ToString("N") & ".db")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EngCalc.db"), copy)
        OpenDatabase(copy)
        value = Nothing
    End Sub

    ''' <summary>Disposes every window the test left open, so no Closing handler runs.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    ''' <summary>Runs action, closing each message box it opens; returns their texts in order.</summary>
    Protected Shared Function Answer(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       Dim text As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       If text IsNot Nothing AndAlso f.Visible Then
                                           texts.Add(CStr(text.GetValue(f)))
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Raises an event of a control as the control does, e.g. "OnClick" for a tap.</summary>
    Protected Shared Sub Raise(ByVal control As Control, ByVal onEvent As String)
        control.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    Protected Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    Protected Shared Function Items(ByVal list As ListControl) As String()
        If TypeOf list Is ComboBox Then Return DirectCast(list, ComboBox).Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
        Return DirectCast(list, ListBox).Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    ''' <summary>Shows the main window and chooses a group and an item, as the user does.</summary>
    Protected Shared Function ShowMain(ByVal group As String, Optional ByVal item As String = Nothing) As frmMain
        Dim main As New frmMain
        main.Show()
        main.cbGroup.SelectedIndex = -1
        main.cbGroup.SelectedIndex = main.cbGroup.FindStringExact(group)
        If item IsNot Nothing Then main.lstMain.SelectedIndex = main.lstMain.FindStringExact(item)
        Return main
    End Function

    ''' <summary>Launches the chosen item and returns the messages shown meanwhile.</summary>
    Protected Shared Function Launch(ByVal main As frmMain) As List(Of String)
        Return Answer(Sub() Raise(main.mainlaunch, "OnClick"))
    End Function

    ''' <summary>Opens the calculator on a formula.</summary>
    Protected Shared Function Calculator(ByVal group As String, ByVal formula As String) As frmFormulaDisp1
        Launch(ShowMain(group, formula))
        Return Opened(Of frmFormulaDisp1)()
    End Function
End Class
