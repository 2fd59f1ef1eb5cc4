' Starts the program and checks two things through its main window: the settings wizard shown on a
' first run, and that every leaf entry of the main menu opens a screen without raising a message.
Imports TelsaZo

Public Class StartTests

    ''' <summary>
    ''' Depth-first search for the first control of type T with exactly this text. The lazy Select
    ''' stops at the first hit, and Nothing comes back when no control matches.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Text As String) As T
        Return Parent.Controls.Cast(Of Control)().Select(Function(c) If(TypeOf c Is T AndAlso c.Text = Text, DirectCast(c, T), Find(Of T)(c, Text))).FirstOrDefault(Function(c) c IsNot Nothing)
    End Function

    <Fact>
    Public Sub FirstRunShowsTheSettingsWizardUntilItIsFinished()
        ' WizardDone:=False starts the program as if the wizard had never been finished.
        Using App As New Program(WizardDone:=False)
            Dim Wizards As Integer = 0
            Answering(AddressOf App.Main.Show, OnDialog:=
                Sub(Dialog)
                    Dim Wizard = DirectCast(Dialog, SettingsWizard)
                    Wizards += 1
                    Wizard.txtBusinessTitle.Text = "Corner Shop"
                    Wizard.rdAccYes.Checked = True
                    ' Jumps to the last page and presses its Finish button, found by its caption.
                    Wizard.WizardControl1.SelectedPageIndex = Wizard.WizardControl1.Pages.Count - 1
                    Find(Of Button)(Wizard.WizardControl1, "Finish").PerformClick()
                End Sub)
            Assert.Equal(1, Wizards)
            Assert.Equal("1", Program.Scalar("Select Value From Options Where Name='WizardCompleted'"))
            Assert.Equal("Corner Shop", Program.Scalar("Select Value From Options Where Name='BusinessTitle'"))
            Assert.Equal("1", Program.Scalar("Select Value From Options Where Name='EnableAccounting'"))

            ' A second MDIMain shown once WizardCompleted is 1 must open no dialog at all, so the
            ' counter stays at 1.
            Using Again As New MDIMain
                Answering(AddressOf Again.Show, OnDialog:=Sub(Dialog) Wizards += 1)
            End Using
            Assert.Equal(1, Wizards)
        End Using
    End Sub

    <Fact>
    Public Sub EveryMenuEntryOpensItsScreen()
        Using App As New Program
            ' Takes the items under each top menu that have no submenu of their own, leaving out
            ' Exit; at least 20 are expected.
            Dim Entries = App.Main.MainMenuStrip.Items.Cast(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)()).Where(Function(i) i.DropDownItems.Count = 0 AndAlso i IsNot App.Main.mnuExit).ToList()
            Assert.True(Entries.Count >= 20)
            For Each Entry In Entries
                Dim Opened As Form = Nothing
                Dim Before As Integer = App.Main.MdiChildren.Length
                Dim Messages = Answering(AddressOf Entry.PerformClick, OnDialog:=
                    Sub(Dialog)
                        Opened = Dialog
                        Dialog.Close()
                    End Sub)
                ' An entry counts as opened if it showed a dialog or added an MDI child. Any
                ' message it raised fails the test, naming the entry.
                If Opened Is Nothing AndAlso App.Main.MdiChildren.Length > Before Then Opened = App.Main.MdiChildren.Last()
                Assert.True(Opened IsNot Nothing, Entry.Text & " opened nothing")
                Assert.True(Messages.Count = 0, Entry.Text & ": " & String.Join(" / ", Messages))
            Next
        End Using
    End Sub

End Class
