' Stand-in for the DevExpress WinForms suite (XtraTab), built on plain WinForms controls; not the vendor's code.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits TabPage
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
