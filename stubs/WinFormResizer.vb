' Small working replacement for the WinFormResizer component, which no registry serves. At EndInit
' it fits Target, laid out for a ReferenceWidth x ReferenceHeight screen at ReferenceDpi, to the
' primary screen: the form and its controls are scaled by the screen's width and height over the
' reference ones, and their fonts by the same factor times ReferenceDpi over the screen's DPI,
' rounded down to whole pixels so that the text still fits inside its scaled control.
Imports System.ComponentModel

Namespace FengariSystem.Windows.Forms

    Public Class WinFormResizer
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property ReferenceWidth As Integer
        Public Property ReferenceHeight As Integer
        Public Property ReferenceDpi As Integer
        Public Property Target As Form

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Dim schermo As Rectangle = Screen.PrimaryScreen.Bounds
            Dim dpi As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                dpi = g.DpiY
            End Using
            Dim fattoreX As Double = schermo.Width / ReferenceWidth
            Dim fattoreY As Double = schermo.Height / ReferenceHeight
            ' Points become pixels at the screen's DPI: ReferenceDpi / dpi * dpi / 72.
            Dim fattorePixel As Double = Math.Min(fattoreX, fattoreY) * ReferenceDpi / 72

            ' Fonts are read before any is set, since a control without its own font takes its
            ' parent's and must not be scaled twice.
            Dim controlli As New List(Of Control)
            Dim fonts As New List(Of Font)
            RaccogliFont(Target, controlli, fonts)
            Target.Scale(New SizeF(CSng(fattoreX), CSng(fattoreY)))
            For k As Integer = 0 To controlli.Count - 1
                Dim f As Font = fonts(k)
                Dim pixel As Double = Math.Floor(f.SizeInPoints * fattorePixel)
                controlli(k).Font = New Font(f.FontFamily, CSng(pixel * 72 / dpi), f.Style, GraphicsUnit.Point, f.GdiCharSet, f.GdiVerticalFont)
            Next
        End Sub

        Private Sub RaccogliFont(ByVal c As Control, ByVal controlli As List(Of Control), ByVal fonts As List(Of Font))
            controlli.Add(c)
            fonts.Add(c.Font)
            For Each figlio As Control In c.Controls
                RaccogliFont(figlio, controlli, fonts)
            Next
        End Sub

    End Class

End Namespace
