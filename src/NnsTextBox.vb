Imports System.ComponentModel

Namespace NnsTextBox

    ''' <summary>
    ''' Text box that checks its value by NnsMode when it is left: numbers within
    ''' NnsMinValue–NnsMaxValue shown with NnsFormat, or a yyyy/mm/dd date (DATE8).
    ''' </summary>
    Public Class NnsTextBox
        Inherits TextBox

        ''' <summary>
        ''' NnsTextBox.fncCheck treats NUMERIC, NUMERIC_Ver2 and Number alike. DATE8 gets the date
        ''' check. Normal gets only the NnsMaxByte limit.
        ''' </summary>
        Public Enum USE_MODE
            Normal
            NUMERIC
            NUMERIC_Ver2
            Number
            DATE8
        End Enum

        Public Enum CHAR_MODE
            ENG
            Ascii
        End Enum

        ''' <summary>True while a box holds a value that failed its check.</summary>
        Public Shared NnsErrValueSh As Boolean

        Public Property NnsMode As USE_MODE
        Public Property NnsCharMode As CHAR_MODE
        ''' <summary>
        ''' These are the decimal places the pattern allows. Digits after the "." in NnsFormat can
        ''' raise this, never lower it.
        ''' </summary>
        Public Property NnsDecimal As Integer
        ''' <summary>
        ''' OnValidating writes this into a blank box before the check, so the default must itself
        ''' pass fncCheck.
        ''' </summary>
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        ''' <summary>
        ''' When True, a failing value shows NnsMsg and keeps the focus in the box. When False, a
        ''' bad value is only recorded in NnsErrValueSh.
        ''' </summary>
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        ''' <summary>
        ''' This is a limit in Shift_JIS bytes, where full-width characters take two bytes each, so
        ''' "ＡＢ" counts 4. Zero or less means no limit.
        ''' </summary>
        Public Property NnsMaxByte As Integer
        ''' <summary>
        ''' Both bounds are inclusive, and both default to 0. A numeric box whose range is never set
        ''' passes only the value 0.
        ''' </summary>
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        ''' <summary>
        ''' When True, the number pattern allows one leading minus sign.
        ''' </summary>
        Public Property Nnsﾏｲﾅｽ As Boolean

        Private Shared ReadOnly Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Private ReadOnly Property blnNumeric As Boolean
            Get
                Return NnsMode = USE_MODE.NUMERIC OrElse NnsMode = USE_MODE.NUMERIC_Ver2 OrElse NnsMode = USE_MODE.Number
            End Get
        End Property

        ''' <summary>Checks the text by the box's properties and, when it passes, shows it formatted.</summary>
        Public Function fncCheck() As Boolean
            ' The byte limit is checked on the untrimmed text before any mode check, so it applies
            ' to Normal boxes too and spaces count.
            If NnsMaxByte > 0 AndAlso Shift_JIS.GetByteCount(Text) > NnsMaxByte Then Return False
            Dim strValue As String = Trim(Text)
            If blnNumeric Then
                ' Commas are removed first, so "1,234" is read as 1234. A blank numeric box passes
                ' and is left unformatted.
                strValue = strValue.Replace(",", "")
                If strValue = "" Then Return True
                Dim intPlaces As Integer = NnsDecimal
                ' For NnsFormat "#,##0.00", IndexOf(".") is 5 and Length is 8, so 8 - 5 - 1 = 2
                ' places.
                If NnsFormat.Contains(".") Then intPlaces = Math.Max(intPlaces, NnsFormat.Length - NnsFormat.IndexOf(".") - 1)
                ' With Nnsﾏｲﾅｽ True and 2 places the pattern is ^-?\d+(\.\d{1,2})?$. "-5" and
                ' "3.25" pass, while ".5", "5." and "3.251" fail.
                Dim strPattern As String = "^" & If(Nnsﾏｲﾅｽ, "-?", "") & "\d+" & If(intPlaces > 0, "(\.\d{1," & intPlaces & "})?", "") & "$"
                If Not System.Text.RegularExpressions.Regex.IsMatch(strValue, strPattern) Then Return False
                Dim decValue As Decimal = CDec(strValue)
                If decValue < NnsMinValue OrElse decValue > NnsMaxValue Then Return False
                ' With "#,##0.00", 1234.5 is shown as "1,234.50". The commas it adds are stripped
                ' again by the next check.
                If NnsFormat <> "" Then Text = Format(decValue, NnsFormat)
            ElseIf NnsMode = USE_MODE.DATE8 Then
                ' Slashes are removed, so "2024/01/05" and "20240105" are both accepted.
                strValue = strValue.Replace("/", "")
                ' A blank or all-zero entry such as "0" or "0000/00/00" is shown as "0000/00/00"
                ' and passes.
                If strValue = "" OrElse strValue.Trim("0"c) = "" Then
                    Text = "0000/00/00"
                    Return True
                End If
                Dim datValue As Date
                ' The value must be exactly eight digits and a real calendar date, so "20230229"
                ' fails.
                If strValue.Length <> 8 OrElse Not Date.TryParseExact(strValue, "yyyyMMdd",
                        Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, datValue) Then Return False
                ' "20240105" is shown back as "2024/01/05".
                Text = datValue.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            End If
            Return True
        End Function

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            If Trim(Text) = "" AndAlso NnsDefault <> "" Then Text = NnsDefault
            ' A disabled box always passes. The flag is shared by every box, so it reflects the
            ' box validated last.
            If Not Enabled OrElse fncCheck() Then
                NnsErrValueSh = False
            Else
                NnsErrValueSh = True
                If NnsExitCheck Then
                    MsgBox(NnsMsg)
                    ' Cancel keeps the focus here, and SelectAll lets the next keystrokes replace
                    ' the bad value.
                    e.Cancel = True
                    SelectAll()
                End If
            End If
            ' The base call comes last, so Validating handlers on the form already see e.Cancel.
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If NnsSelAll Then SelectAll()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter AndAlso NnsNextFocus Then
                ' The key press is suppressed so the Enter does not reach the box itself. The
                ' arguments mean forward, tab stops only, nested controls, and wrap around.
                e.SuppressKeyPress = True
                FindForm().SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        ''' <summary>Number and date boxes take only digits and their signs.</summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            ' Control characters such as Backspace and digits always pass. Numeric boxes also take
            ' ".", "," and "-", date boxes take "/", and Normal boxes take anything. Pasted text
            ' is not filtered here, which is why fncCheck tests the pattern again.
            If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) AndAlso
               ((blnNumeric AndAlso Not ".,-".Contains(e.KeyChar)) OrElse (NnsMode = USE_MODE.DATE8 AndAlso e.KeyChar <> "/"c)) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

    End Class

End Namespace
