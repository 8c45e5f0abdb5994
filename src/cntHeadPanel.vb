Namespace cntHaedPanel

    ''' <summary>
    ''' Screen header: 0 title, 1 program id, 2 version, 3–8 shop, terminal and staff captions
    ''' with their numbers, 9 the staff name.
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

        Public mcntHP_NAME(9) As String
        Private ReadOnly mlblName(9) As Label

        Public Sub New()
            Dim intY() As Integer = {14, 10, 34, 8, 8, 30, 30, 52, 52, 74}
            Dim intW() As Integer = {480, 200, 200, 100, 120, 100, 120, 100, 120, 440}
            For intI As Integer = 0 To 9
                mlblName(intI) = New Label With {.Location = New Point(6, intY(intI)),
                    .Size = New Size(intW(intI), If(intI = 0, 40, 22)), .BackColor = Color.Transparent,
                    .Font = New Font("ＭＳ ゴシック", If(intI = 0, 20.0F, 11.25F), If(intI = 0, FontStyle.Bold, FontStyle.Regular))}
                If intI = 9 Then mlblName(intI).TextAlign = ContentAlignment.MiddleRight
                If intI = 0 Then mlblName(intI).TextAlign = ContentAlignment.MiddleCenter
                Controls.Add(mlblName(intI))
            Next
            Me.Size = New Size(1012, 96)
        End Sub

        ''' <summary>The title is centred; the numbers and the staff name keep to the right edge.</summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If mlblName(9) Is Nothing Then Exit Sub
            mlblName(0).Left = (Width - mlblName(0).Width) \ 2
            For intI As Integer = 9 To 3 Step -1
                mlblName(intI).Left = If(intI Mod 2 = 0 Or intI = 9, Width - 10, mlblName(intI + 1).Left) - mlblName(intI).Width
            Next
        End Sub

        Public Sub mcntHP_Init()
            For intI As Integer = 0 To 9
                mcntHP_NAME(intI) = ""
            Next
            mcntHP_Disp()
        End Sub

        Public Sub mcntHP_Disp()
            For intI As Integer = 0 To 9
                mlblName(intI).Text = mcntHP_NAME(intI)
            Next
        End Sub

    End Class

End Namespace

Namespace cntHaedPanel86
    ''' <summary>The same header under the name the print screen uses.</summary>
    Public Class cntHeadPanel86
        Inherits cntHaedPanel.cntHeadPanel
    End Class
End Namespace
