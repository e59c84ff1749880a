''' <summary>
''' コントロールのクライアント領域を上から下へのグラデーションで塗る
''' </summary>
Public Class Gradation
    ''' <param name="n">使う色の数（c1 から順に）</param>
    Public Sub ControlGradation(ByVal target As Control, ByVal g As Graphics,
                                ByVal c1 As Color, ByVal c2 As Color, ByVal c3 As Color, ByVal n As Integer)
        Dim rect As Rectangle = target.ClientRectangle
        If rect.Width = 0 OrElse rect.Height = 0 Then Exit Sub      '最小化中は塗る領域がない

        Dim blend As New ColorBlend(n)
        ' n picks the first n of c1, c2 and c3, so it must be 2 or 3 for the index below and for
        ' the division by n - 1.
        Dim colors() As Color = {c1, c2, c3}
        For ii As Integer = 0 To n - 1
            blend.Colors(ii) = colors(ii)
            ' Stops are spread evenly from top to bottom; with n = 3 they sit at 0, 0.5 and 1.
            blend.Positions(ii) = ii / (n - 1)
        Next
        ' The two end colors passed here are replaced by InterpolationColors, which defines the
        ' whole blend.
        Using brush As New LinearGradientBrush(rect, c1, c3, LinearGradientMode.Vertical)
            brush.InterpolationColors = blend
            g.FillRectangle(brush, rect)
        End Using
    End Sub
End Class
