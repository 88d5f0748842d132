' Stand-in for the commercial C1 Sizer component. AP102 opts out of its resizing with
' SetAutoResize(form, False), so this stand-in only keeps its settings and resizes nothing.
Imports System.ComponentModel

Namespace C1.Win.C1Sizer

  Public Class C1SizerLight
    Inherits Component
    Implements ISupportInitialize

    Public Property Enabled As Boolean
    Public Property ResizeFonts As Boolean
    Public ReadOnly AutoResize As New Dictionary(Of Form, Boolean)

    Public Sub New(ByVal container As IContainer)
      container.Add(Me)
    End Sub

    Public Sub SetAutoResize(ByVal form As Form, ByVal value As Boolean)
      AutoResize(form) = value
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

  End Class

End Namespace
