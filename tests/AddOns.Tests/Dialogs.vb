<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes every modal window (the program's MsgBox) that opens while a test's form is busy, so that
''' no test waits on a message box, and keeps the text of each (Mono's message box holds it in
''' msgbox_text).
''' </summary>
Friend NotInheritable Class Dialogs
    Implements IDisposable

    Private ReadOnly Timer As New Timer With {.Interval = 100}
    Public ReadOnly Shown As New List(Of String)

    Public Sub New()
        AddHandler Timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Not f.Modal Then Continue For
                                       Shown.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))
                                       f.Close()
                                   Next
                               End Sub
        Timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
