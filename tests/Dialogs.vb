Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Answers the message boxes and dialogs that a job raises, as the user would.</summary>
Public Module Dialogs

    ''' <summary>
    ''' Runs Job; each message box it raises is answered with Answer and its text kept; each other modal
    ''' form it shows is handed once to OnDialog, which fills it in and presses its buttons.
    ''' </summary>
    Public Function Answering(ByVal Job As Action, Optional ByVal Answer As DialogResult = DialogResult.OK, Optional ByVal OnDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Seen As New HashSet(Of Form)
        ' Mono does not tick a timer again while its own Tick waits in a dialog, so each dialog that
        ' OnDialog works in gets a watcher of its own.
        Dim Watcher As Func(Of Timer) =
            Function()
                Dim Watch As New Timer With {.Interval = 50}
                AddHandler Watch.Tick,
                    Sub()
                        For Each Shown As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If Shown.GetType().Name = "MessageBoxForm" Then
                                If Seen.Add(Shown) Then Texts.Add(CStr(Shown.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Shown)))
                                Shown.DialogResult = Answer
                            ElseIf OnDialog IsNot Nothing AndAlso Shown.Modal AndAlso Seen.Add(Shown) Then
                                Using Inner As Timer = Watcher()
                                    OnDialog(Shown)
                                End Using
                            End If
                        Next
                    End Sub
                Watch.Start()
                Return Watch
            End Function
        Using Watch As Timer = Watcher()
            Job()
        End Using
        ' A closed dialog left to the finalizer makes Mono lay out its owner on that thread and fail.
        For Each Shown As Form In Seen
            If Not Shown.Visible Then Shown.Dispose()
        Next
        Return Texts
    End Function

End Module
