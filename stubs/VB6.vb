' Stand-in for the control arrays of the VB6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6, not to be had here): the members the designers call.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class ButtonArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly indexes As New Dictionary(Of Object, Short)

        ''' <summary>Raised by any member button, with that button as sender.</summary>
        Public Event Click As EventHandler

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As Button, ByVal Index As Short)
            indexes(o) = Index
            AddHandler o.Click, Sub(sender, e) RaiseEvent Click(sender, e)
        End Sub

        Public Function GetIndex(ByVal o As Object) As Short
            Return indexes(o)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LabelArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly indexes As New Dictionary(Of Object, Short)

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As Label, ByVal Index As Short)
            indexes(o) = Index
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
