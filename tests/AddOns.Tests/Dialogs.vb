<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes every modal window (the program's MsgBox) that opens while a test's form is busy, so that
''' no test waits on a message box.
''' </summary>
Friend NotInheritable Class Dialogs
    Implements IDisposable

    Private ReadOnly Timer As New Timer With {.Interval = 100}

    Public Sub New()
        AddHandler Timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If f.Modal Then f.Close()
                                   Next
                               End Sub
        Timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
