Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Answers the message boxes that a job raises, as the user would, and keeps their texts.</summary>
Public Module Dialogs

    Public Function Answering(ByVal Job As Action, Optional ByVal Answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Watch As New Timer With {.Interval = 50}
        AddHandler Watch.Tick,
            Sub()
                For Each Box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    Texts.Add(CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
                    Box.DialogResult = Answer
                Next
            End Sub
        Watch.Start()
        Try
            Job()
        Finally
            Watch.Dispose()
        End Try
        Return Texts
    End Function

End Module
