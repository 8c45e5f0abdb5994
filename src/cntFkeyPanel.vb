Namespace cntFkeyPanel

    ''' <summary>
    ''' Function-key panel: 12 buttons showing slots 1–12 (page 1) or 13–24 (page 2), a message
    ''' line and a progress bar. Slot 0 is unused.
    ''' </summary>
    Public Class cntFkeyPanel
        Inherits UserControl

        ''' <summary>
        ''' The argument is the slot number, 1 to 24, not the button number.
        ''' </summary>
        Public Event cntFkey_Down(ByVal e As Integer)
        ''' <summary>
        ''' The flag is True when the left button goes down and False when the pointer leaves the
        ''' key.
        ''' </summary>
        Public Event cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer)

        ''' <summary>
        ''' Each array has 25 entries so that slots 1 to 24 index directly.
        ''' </summary>
        Public mcntFPintF_FUNC(24) As Boolean
        ''' <summary>
        ''' L_NAME is the top line of a key's text and B_NAME the line below.
        ''' </summary>
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String
        ''' <summary>
        ''' Element (0) is the bar's maximum and element (1) its current value. Both take effect
        ''' only through cntsubFP_Disp(6).
        ''' </summary>
        Public mcntFPintPbar(1) As Integer

        Private mintPage As Integer = 1
        ''' <summary>
        ''' Element 0 stays Nothing, and buttons 1 to 12 sit in their own indexes.
        ''' </summary>
        Private ReadOnly mbtnKey(12) As FkeyButton
        Private ReadOnly mlblMsg As New Label
        Private ReadOnly mpbrBar As New ProgressBar

        ''' <summary>Raises the panel's mouse event when the pointer goes down, before the focus moves.</summary>
        Private Class FkeyButton
            Inherits Button
            Public mintNo As Integer
            Protected Overrides Sub WndProc(ByRef m As Message)
                ' Parent is always the cntFkeyPanel, because the constructor adds every key to its
                ' Controls.
                If m.Msg = &H201 Then CType(Parent, cntFkeyPanel).subMouse(True, mintNo)
                MyBase.WndProc(m)
            End Sub
        End Class

        Public Sub New()
            Me.Size = New Size(1012, 100)
            mlblMsg.SetBounds(4, 2, 700, 24)
            mlblMsg.Font = New Font("ＭＳ ゴシック", 12.0F)
            mpbrBar.SetBounds(710, 4, 296, 20)
            mpbrBar.Visible = False
            Controls.Add(mlblMsg)
            Controls.Add(mpbrBar)
            For intI As Integer = 1 To 12
                ' TabStop False keeps Tab from landing on the keys.
                mbtnKey(intI) = New FkeyButton With {.mintNo = intI, .TabStop = False, .Font = New Font("ＭＳ ゴシック", 11.25F)}
                AddHandler mbtnKey(intI).Click, AddressOf subKey_Click
                AddHandler mbtnKey(intI).MouseLeave, AddressOf subKey_MouseLeave
                Controls.Add(mbtnKey(intI))
            Next
            mcntFP_Init()
        End Sub

        ''' <summary>The 12 keys share the width, in groups of four.</summary>
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ' With Width 1012, intW is (1012 - 36) \ 12 = 81. Key 5 starts at 4 + 4 × 81 + 1 × 14
            ' = 342 and is 77 wide. Key 12 ends at 1000.
            Dim intW As Integer = (Width - 36) \ 12
            For intI As Integer = 1 To 12
                ' The null check is needed because setting Size in the constructor runs layout
                ' before any button exists.
                mbtnKey(intI)?.SetBounds(4 + (intI - 1) * intW + ((intI - 1) \ 4) * 14, 28, intW - 4, Math.Min(60, Height - 30))
            Next
        End Sub

        Private Function fncSlot(ByVal intNo As Integer) As Integer
            ' On page 2, key 3 is slot 15.
            Return intNo + (mintPage - 1) * 12
        End Function

        Private Sub subMouse(ByVal blnDown As Boolean, ByVal intNo As Integer)
            RaiseEvent cntFkey_Mouse(blnDown, fncSlot(intNo))
        End Sub

        Private Sub subKey_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
            subMouse(False, CType(sender, FkeyButton).mintNo)
        End Sub

        Private Sub subKey_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Clicks go through cntFkey_Down_Chk, so a disabled slot raises nothing.
            cntFkey_Down_Chk(CType(sender, FkeyButton).mintNo)
        End Sub

        ''' <summary>Clears every slot, the message and the progress bar, and shows page 1.</summary>
        Public Sub mcntFP_Init()
            For intI As Integer = 0 To 24
                mcntFPintF_FUNC(intI) = False
                mcntFPstrL_NAME(intI) = ""
                mcntFPstrB_NAME(intI) = ""
                mcntFPcolBColor(intI) = SystemColors.Control
                mcntFPcolFColor(intI) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
            mpbrBar.Visible = False
            cntsubFP_Disp(1)
            cntsubFP_Disp(5)
        End Sub

        ''' <summary>1, 2: show that page; 5: the message; 6: the progress bar.</summary>
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Select Case intMode
                Case 1, 2
                    ' The page is set first, because fncSlot below reads it.
                    mintPage = intMode
                    For intI As Integer = 1 To 12
                        Dim intSlot As Integer = fncSlot(intI)
                        With mbtnKey(intI)
                            .Text = mcntFPstrL_NAME(intSlot) & vbCrLf & mcntFPstrB_NAME(intSlot)
                            .BackColor = mcntFPcolBColor(intSlot)
                            .ForeColor = mcntFPcolFColor(intSlot)
                            .Enabled = mcntFPintF_FUNC(intSlot)
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                Case 6
                    ' The maximum is at least 1, and the value is clamped to it. With (0) = 0 and
                    ' (1) = 5, Maximum and Value are both 1.
                    mpbrBar.Maximum = Math.Max(mcntFPintPbar(0), 1)
                    mpbrBar.Value = Math.Min(mcntFPintPbar(1), mpbrBar.Maximum)
                    mpbrBar.Visible = True
                    ' Refresh paints at once, so the bar moves even while a long loop keeps the UI
                    ' thread busy.
                    mpbrBar.Refresh()
            End Select
        End Sub

        ''' <summary>Raises cntFkey_Down for an enabled slot; 1–12 mean that key on the page shown.</summary>
        Public Sub cntFkey_Down_Chk(ByVal intNo As Integer)
            ' Numbers 13 to 24 are taken as slots whatever the page, while 1 to 12 follow it. On
            ' page 2, 3 becomes 15.
            Dim intSlot As Integer = If(intNo <= 12, fncSlot(intNo), intNo)
            If intSlot >= 1 And intSlot <= 24 AndAlso mcntFPintF_FUNC(intSlot) Then
                RaiseEvent cntFkey_Down(intSlot)
            End If
        End Sub

        Public Sub cntsubFP_Focus(ByVal intSlot As Integer)
            ' The key is chosen by its place on the page, without changing pages, so slot 15
            ' focuses key 3.
            mbtnKey((intSlot - 1) Mod 12 + 1).Focus()
        End Sub

    End Class

End Namespace

Namespace cntFkeyPanel86
    ''' <summary>The same panel under the name the print screen uses.</summary>
    Public Class cntFkeyPanel86
        Inherits cntFkeyPanel.cntFkeyPanel
    End Class
End Namespace
