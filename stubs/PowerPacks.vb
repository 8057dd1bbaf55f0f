' Stand-in for Microsoft.VisualBasic.PowerPacks, which is not to be had off Windows: only the
' members frmCFOPxSIT.Designer.vb uses. The container takes no room of its own and hides no
' control: it draws its shapes on the form it is put on, under the form's other controls.
Namespace Global.Microsoft.VisualBasic.PowerPacks

    Public MustInherit Class Shape
        Public Property Name As String
        Public Property Anchor As AnchorStyles = AnchorStyles.Top Or AnchorStyles.Left
        Public Property BorderColor As Color = SystemColors.WindowText

        Friend MustOverride Sub Desenha(ByVal g As Graphics)
        Friend MustOverride Sub Alarga(ByVal diferenca As Integer)
    End Class

    Public Class LineShape
        Inherits Shape
        Public Property X1 As Integer
        Public Property X2 As Integer
        Public Property Y1 As Integer
        Public Property Y2 As Integer

        Friend Overrides Sub Desenha(ByVal g As Graphics)
            Using caneta As New Pen(BorderColor)
                g.DrawLine(caneta, X1, Y1, X2, Y2)
            End Using
        End Sub

        ' Anchored left and right, the line stretches with the form.
        Friend Overrides Sub Alarga(ByVal diferenca As Integer)
            If (Anchor And AnchorStyles.Right) <> 0 Then X2 += diferenca
        End Sub
    End Class

    Public Class ShapeContainer
        Inherits Control
        Public ReadOnly Property Shapes As New List(Of Shape)
        Private largura As Integer

        Public Sub New()
            Visible = False
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent Is Nothing Then Return
            largura = Parent.ClientSize.Width
            AddHandler Parent.Paint, Sub(sender, pe) Shapes.ForEach(Sub(s) s.Desenha(pe.Graphics))
            AddHandler Parent.Resize, AddressOf Parent_Resize
        End Sub

        Private Sub Parent_Resize(ByVal sender As Object, ByVal e As EventArgs)
            Shapes.ForEach(Sub(s) s.Alarga(Parent.ClientSize.Width - largura))
            largura = Parent.ClientSize.Width
            Parent.Invalidate()
        End Sub
    End Class

End Namespace
