''' <summary>
''' パスがテキストボックスの幅に収まらない時、中ほどを「...」に置き換えて短くする
''' </summary>
Public Class CompactPath
    Private ReadOnly compacted As String

    Public Sub New(ByVal path As String, ByVal box As TextBox, ByVal owner As Form)
        compacted = path
        ' An empty path is returned as is, without measuring.
        If path = "" Then Exit Sub
        Using g As Graphics = owner.CreateGraphics()
            Dim maxWidth As Integer = box.ClientSize.Width
            ' 残す文字数を1つずつ減らし、先頭と末尾を半分ずつ残す
            Dim keep As Integer = path.Length
            Do While TextRenderer.MeasureText(g, compacted, box.Font).Width > maxWidth AndAlso keep > 0
                keep -= 1
                ' With keep 9, the head keeps 9 - 4 = 5 characters and the tail keeps 4, so an odd
                ' count favours the head. At keep 0 the text is just "..." and the loop ends, even
                ' if that still does not fit.
                compacted = path.Substring(0, keep - keep \ 2) & "..." & path.Substring(path.Length - keep \ 2)
            Loop
        End Using
    End Sub

    Public ReadOnly Property CompactPathStringPro As String
        Get
            Return compacted
        End Get
    End Property
End Class
