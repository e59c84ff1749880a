''' <summary>
''' 色の設定ダイアログを表示し、結果（OK=1、それ以外=0）と選ばれた色を返す
''' </summary>
Public Class ColorDialogClass
    Private ReadOnly result As Integer
    Private ReadOnly newColor As Color

    Public Sub New(ByVal initial As Color)
        ' Starts as the initial color, so a cancelled dialog hands back what the caller passed in,
        ' and result keeps its default of 0.
        newColor = initial
        Using cd As New ColorDialog()
            cd.Color = initial
            cd.FullOpen = True
            ' The dialog is modal and shown inside the constructor, so creating this object blocks
            ' until the user closes it.
            If cd.ShowDialog() = DialogResult.OK Then
                result = 1
                newColor = cd.Color
            End If
        End Using
    End Sub

    Public ReadOnly Property ResultPro As Integer
        Get
            Return result
        End Get
    End Property
    Public ReadOnly Property newColorPro As Color
        Get
            Return newColor
        End Get
    End Property
End Class
