
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes every message box that the code under test opens while it is alive, and keeps the texts
''' it showed, so a test can drive a form's own handlers under Xvfb.
''' </summary>
Public Class MessageBoxCloser
    Implements IDisposable

    Private WithEvents timerClose As New Timer With {.Interval = 50}
    Public ReadOnly Messages As New List(Of String)

    Public Sub New()
        timerClose.Start()
    End Sub

    Private Sub timerClose_Tick(sender As Object, e As EventArgs) Handles timerClose.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                frm.Close()
            End If
        Next
    End Sub

    Public ReadOnly Property Last As String
        Get
            Return Messages.LastOrDefault()
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timerClose.Stop()
    End Sub
End Class

Public Module Reflect
    ''' <summary>Calls a non-public method of the object.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>Reads a non-public field of the object.</summary>
    Public Function GetPrivate(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(target)
    End Function
End Module
