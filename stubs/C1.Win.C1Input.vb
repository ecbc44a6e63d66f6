' Stand-in for the C1.Win.C1Input control library: C1Button is a plain Windows Forms Button with the
' members the designer sets. The visual style is kept but not drawn.
Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Office2007Blue
    End Enum

    Public Class C1Button
        Inherits System.Windows.Forms.Button
        Implements System.ComponentModel.ISupportInitialize

        Public Property VisualStyleBaseStyle As VisualStyle

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
