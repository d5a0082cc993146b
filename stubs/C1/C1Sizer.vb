' Stand-in for ComponentOne's C1.Win.C1Sizer.C1SizerLight, which cannot be had here: when the form it
' is set on changes size, the form's controls are scaled in proportion to their size at the first layout.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Sizer

    Public Class C1SizerLight
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _bounds As New Dictionary(Of Control, Rectangle)
        Private _size As Size

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetAutoResize(ByVal form As Form, ByVal value As Boolean)
            If value Then
                AddHandler form.Load, Sub()
                                          _size = form.ClientSize
                                          Remember(form)
                                      End Sub
                AddHandler form.Resize, Sub() Scale(form)
            End If
        End Sub

        Private Sub Remember(ByVal parent As Control)
            For Each c As Control In parent.Controls
                ' A window opened inside an MDI parent is its own form, not one of the parent's controls.
                If TypeOf c Is C1Ribbon.C1Ribbon OrElse TypeOf c Is Form Then Continue For
                If c.Dock = DockStyle.None Then _bounds(c) = c.Bounds
                Remember(c)
            Next
        End Sub

        Private Sub Scale(ByVal form As Form)
            If _size.Width = 0 OrElse _size.Height = 0 OrElse form.WindowState = FormWindowState.Minimized Then Return
            Dim fx = form.ClientSize.Width / _size.Width, fy = form.ClientSize.Height / _size.Height
            For Each pair In _bounds
                Dim b = pair.Value
                pair.Key.Bounds = New Rectangle(CInt(b.X * fx), CInt(b.Y * fy), CInt(b.Width * fx), CInt(b.Height * fy))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
