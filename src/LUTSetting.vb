''' <summary>
''' Lets the user view and rewrite a byte table read through frmMain at RD29EE, one row per 4 C step
''' starting at -40 C. ReadValues loads the table and fills the values list in hex or decimal.
''' EQCAL_Click turns the selected rows into bytes from a chosen equation and keeps them in
''' calvalue, and EQFILL_Click writes calvalue to the selected addresses; Button2_Click writes a
''' single constant instead. The calvalue entries are matched to the selected rows by position, so
''' the selection must not change between calculating and filling. Both write paths reload the table
''' and then call frmMain's reset handler.
''' </summary>
Public Class LUTSetting

    ''' <summary>
    ''' Holds the table as last returned by readpacket; the rows listed and the UBound(Lookup) used
    ''' elsewhere come from this array.
    ''' </summary>
    Public Lookup() As Byte
    ''' <summary>
    ''' Bytes from the last calculation, one per selected row in SelectedIndices order; EQFILL_Click
    ''' writes entry i to the i-th selected address.
    ''' </summary>
    Public calvalue() As Byte
    ''' <summary>
    ''' True while RadioButton1 (hex entry) is checked; it is set only by
    ''' RadioButton1_CheckedChanged.
    ''' </summary>
    Public HEXDEC As Boolean

    Private Sub LUTSetting_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Turns frmMain.UpdateT back on whenever this dialog closes, whatever the close route.
            frmMain.UpdateT.Enabled = True
        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub
    Private Sub LUTSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            MsgBox("The GUI will force a reset after any values are written in order to load the SRAM with the new values")
            Label1.Text = ("Temp/Addr/Data")
            Label9.Text = "Temp/Data(dec)/Data(Sel Units)"
            ' Setting the combo indices and the radio button can raise their change handlers, so
            ' the list may be filled there as well as by the ReadValues call below.
            ComboBox1.SelectedIndex = 0
            ComboBox2.SelectedIndex = 0
            RadioButton1.Checked = True
            ReadValues()

        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)

        End Try

    End Sub
    Private Sub ReadValues()
        Try
            values.Items.Clear()
            ' Whatever readpacket returns replaces this array, so the size given here only sets
            ' the count passed to the read.
            ReDim Lookup(256)
            Lookup = SFP_.frmMain.readpacket(RD29EE, &H0, UBound(Lookup))
            ' Row i is shown as temperature -40 + 4*i and address i. For example, i = 5 gives
            ' -20C at 5h. EQCAL_Click rebuilds the temperature from the list index with the same
            ' formula, so the two must stay in step.
            For i As Integer = 0 To UBound(Lookup) - 1
                ' Index 0 shows address and data in hex and index 1 in decimal; any other index
                ' adds no row. For example, row 10 holding 200 reads as 0C, Ah and C8h in hex.
                Select Case ComboBox1.SelectedIndex
                    Case 0
                        values.Items.Add(Chr(32) & Chr(32) & Str(-40 + 4 * i) & "C" & vbTab & Hex$(i) & "h" & vbTab & Hex$(Lookup(i)) & "h")
                    Case 1
                        values.Items.Add(Chr(32) & Chr(32) & Str(-40 + 4 * i) & "C" & vbTab & Str(i) & vbTab & Str(Lookup(i)))
                End Select
            Next

        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' The calculated list is tied to the display format, so it is cleared before the table
            ' is reloaded in the new format.
            CALVAL.Items.Clear()
            ReadValues()
        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub

    Private Sub SelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button3.Click
        Try
            ' Setting SelectedIndex item by item relies on the list being multi-select so earlier
            ' items stay selected; each step also raises values_SelectedIndexChanged, which clears
            ' CALVAL and disables EQFILL.
            For i As Integer = 0 To values.Items.Count - 1
                values.SelectedIndex = i
            Next
        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try

    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim itemtext As String = "Where X = Temp (deg C)"
        ' Label12 switches to index wording only when APCMOD is 2 and is left as it is otherwise.
        If APCMOD = 2 Then Label12.Text = "Where X = Index (decimal)"
        Try

            ' Only the visibility of the C, D and E boxes changes here; EQCAL_Click requires C
            ' only while CVAL is visible and treats a blank D or E as zero.
            Select Case ComboBox2.SelectedIndex
                Case 0
                    EQFRAME.Text = "Linear Ramp"
                    CTXT.Visible = False
                    CVAL.Visible = False
                    DVAL.Visible = False
                    dtxt.Visible = False
                    EVAL.Visible = False
                    Etxt.Visible = False
                    EQTXT.Text = "Data Values = A + B*X"
                Case 1
                    EQFRAME.Text = "Power Function"
                    CTXT.Visible = True
                    CVAL.Visible = True
                    DVAL.Visible = False
                    dtxt.Visible = False
                    EVAL.Visible = False
                    Etxt.Visible = False
                    EQTXT.Text = "Data Values = A + B*X^C"
                Case 2
                    EQFRAME.Text = "Polynomial"
                    CTXT.Visible = True
                    CVAL.Visible = True
                    DVAL.Visible = False
                    dtxt.Visible = False
                    EVAL.Visible = False
                    Etxt.Visible = False
                    EQTXT.Text = "Data Values = A + B*X C*X^2"
                Case 3
                    EQFRAME.Text = "Polynomial n3"
                    CTXT.Visible = True
                    CVAL.Visible = True
                    DVAL.Visible = True
                    dtxt.Visible = True
                    EVAL.Visible = False
                    Etxt.Visible = False
                    EQTXT.Text = "Data Values = A + B*X + C*X^2 + D*X^3"
                Case 4
                    EQFRAME.Text = "Polynomial n4"
                    CTXT.Visible = True
                    CVAL.Visible = True
                    DVAL.Visible = True
                    dtxt.Visible = True
                    EVAL.Visible = True
                    Etxt.Visible = True
                    EQTXT.Text = "Data Values = A + B*X + C*X^2 + D*X^3 + E*X^4"
            End Select

        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub
    Private Sub EQCAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EQCAL.Click
        Try
            Dim a As Double
            Dim b As Double
            Dim c As Double
            Dim d As Double
            Dim e1 As Double
            Dim anyClamped As Boolean
            Dim computed() As Integer
            Dim temperature() As Integer
            Dim clamped() As Boolean
            Dim selindex() As Integer
            Dim totalvalues As Integer
            Dim tablechoice As Integer
            anyClamped = False
            ' Results are computed only for selected rows, in SelectedIndices order, which is also
            ' the order EQFILL_Click writes them in.
            totalvalues = values.SelectedIndices.Count
            CALVAL.Items.Clear()
            If totalvalues < 1 Then
                CALVAL.Items.Add("No Items Are Selected")
                Exit Sub
            Else
                ' ReDim n gives n+1 slots, so each array has one slot more than needed; the loops
                ' stop at totalvalues - 1.
                ReDim selindex(totalvalues)
                ReDim temperature(totalvalues)
                ReDim computed(totalvalues)
                ReDim clamped(totalvalues)
                ReDim calvalue(totalvalues)
                For i As Integer = 0 To totalvalues - 1
                    selindex(i) = (values.SelectedIndices.Item(i))
                    ' Same mapping as ReadValues: index 0 is -40 C, index 10 is 0 C and index 25
                    ' is 60 C.
                    temperature(i) = 4 * selindex(i) - 40
                    clamped(i) = False
                Next
            End If
            ' A and B are always required; C is required only when its box is visible, that is for
            ' equation choices 1 to 4.
            If AVAL.Text = "" Or BVAL.Text = "" Or (CVAL.Text = "" And CVAL.Visible) Then
                CALVAL.Items.Add("No Input Values Provided")
                Exit Sub
            Else
                tablechoice = ComboBox1.SelectedIndex
                EQFILL.Enabled = True
                ' The text is converted to Double implicitly; text that does not convert throws
                ' and is passed to HandleException.
                a = AVAL.Text
                b = BVAL.Text
                If ComboBox2.SelectedIndex = 1 Then c = CVAL.Text
                If ComboBox2.SelectedIndex = 2 Then c = CVAL.Text
                If ComboBox2.SelectedIndex >= 3 Then
                    c = CVAL.Text
                    ' A blank D or E leaves that coefficient at 0, so its term drops out of the
                    ' sum.
                    If DVAL.Text <> "" Then d = DVAL.Text
                End If
                If ComboBox2.SelectedIndex = 4 And EVAL.Text <> "" Then e1 = EVAL.Text
                For i As Integer = 0 To totalvalues - 1
                    Select Case ComboBox2.SelectedIndex
                        Case 0
                            ' Assigning the Double to an Integer rounds to a whole number.
                            ' Example: A = 100 and B = 1.5 at -20 C give 100 - 30 = 70.
                            computed(i) = a + temperature(i) * b
                        Case 1
                            ' The exponent C is rounded by CInt, so C = 1.6 acts as 2;
                            ' VAL_TextChanged rejects a negative C in this mode.
                            computed(i) = a + b * temperature(i) ^ CInt(c)
                        Case 2
                            computed(i) = a + temperature(i) * b + temperature(i) ^ 2 * c
                        Case 3
                            computed(i) = a + temperature(i) * b + temperature(i) ^ 2 * c + temperature(i) ^ 3 * d
                        Case 4
                            computed(i) = a + temperature(i) * b + temperature(i) ^ 2 * c + temperature(i) ^ 3 * d + temperature(i) ^ 4 * e1
                    End Select
                    ' Results outside 0 to 255 are clamped and flagged. Example: A = 10 and B = 2
                    ' at -40 C give -70, stored as 0 and highlighted. A result too large for
                    ' Integer throws instead and goes to HandleException.
                    If computed(i) > 255 Then
                        computed(i) = 255
                        clamped(i) = True
                    End If
                    If computed(i) < 0 Then computed(i) = 0 : clamped(i) = True
                    ' calvalue is a Byte array, so this assignment depends on the clamp just
                    ' above.
                    calvalue(i) = computed(i)
                Next

                For i As Integer = 0 To totalvalues - 1
                    Select Case ComboBox1.SelectedIndex
                        Case 0
                            CALVAL.Items.Add(Str(temperature(i)) & vbTab & Str(calvalue(i)) & vbTab & Hex$(calvalue(i)) & "h")
                        Case 1
                            CALVAL.Items.Add(Str(temperature(i)) & vbTab & Str(calvalue(i)) & vbTab & Str(calvalue(i)))
                    End Select
                    If clamped(i) = True Then
                        ' Clamped rows are shown selected in CALVAL so that the warning below
                        ' points at them.
                        CALVAL.SelectedIndices.Add(i)
                        anyClamped = True
                    End If

                Next
            End If

            If anyClamped = True Then
                MsgBox("Highlighted values were forced within the range: 0 to 255")
            End If

        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Try

            If RadioButton1.Checked = True Then
                ' Hex mode converts the decimal text already in the box to hex, so 255 becomes FF.
                HEXDEC = True
                TextBox1.MaxLength = 2
                TextBox1.Text = Hex$(TextBox1.Text)
                Label6.Text = "(00 to FF)"
            Else
                ' Decimal mode reads the box as hex, so FF becomes 255; Str$ adds a leading space
                ' for the sign.
                HEXDEC = False
                TextBox1.MaxLength = 3
                TextBox1.Text = Str$(CInt("&h" & TextBox1.Text))
                Label6.Text = "(0 to 255)"
            End If

        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub

    Private Sub VAL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AVAL.TextChanged, BVAL.TextChanged, CVAL.TextChanged
        Try
            Dim a As String
            Dim i As Integer
            Dim charvalue As String
            Dim OK As Boolean
            Dim length As Integer
            ' One handler serves AVAL, BVAL and CVAL, so the box is taken from sender.
            a = CType(sender, TextBox).Text
            length = Len(a)
            OK = False
            Dim valid As Boolean = True
            Dim comma As Boolean = False
            ' A digit, a decimal point the first time one appears, or a minus sign in first
            ' position sets OK; any other character clears the whole box rather than just removing
            ' that character.
            For i = 1 To length
                charvalue = Mid$(a, i, 1)
                OK = IsNumeric(charvalue)
                If (charvalue = "." And comma = False) Then OK = True : comma = True
                If (charvalue = "-" And i = 1) Then
                    charvalue = CType(sender, TextBox).Name
                    ' A leading minus is refused only in CVAL while the power function is chosen,
                    ' because its exponent is used as a power.
                    If (charvalue = "CVAL" And ComboBox2.SelectedIndex = 1) Then OK = False : MsgBox("Negative Values Are Not Allowed in Power Functions") Else OK = True
                End If
                ' Clearing the text raises this handler again with an empty string, which passes
                ' without change.
                If OK = False Then CType(sender, TextBox).Text = ""
            Next


        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub

    Private Sub EQFILL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EQFILL.Click
        Try

            Dim temp(8) As Byte
            Dim i As Integer
            Dim count As Integer
            Dim addresses() As Byte
            Dim total As Integer = UBound(Lookup)
            count = values.SelectedIndices.Count
            If count = 0 Then
                Exit Sub
            Else
                CALVAL.Items.Clear()
                CALVAL.Items.Add("Please Waite.")
                CALVAL.Items.Add("values are being written to memory")
                EQFILL.Enabled = False
                ' DoEvents lets the list repaint with the wait message before the writes start.
                System.Windows.Forms.Application.DoEvents()
                ReDim addresses(count)
                For i = 0 To count - 1
                    ' The row index doubles as the address, matching the address column built in
                    ' ReadValues.
                    addresses(i) = values.SelectedIndices(i)
                    SFP_.frmMain.Writebyte(RD29EE, addresses(i), calvalue(i))
                    'value set
                Next
                ' The table is read back before the reset. The reset is what loads the new values
                ' into SRAM, as the load-time message says. Its handler is called directly: while
                ' this dialog is shown, frmMain may be disabled, and PerformClick does nothing then.
                ReadValues()
                CALVAL.Items.Clear()
                frmMain.uCReset_Click(frmMain.uCReset, EventArgs.Empty)
            End If

        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub

    Private Sub values_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles values.SelectedIndexChanged
        CALVAL.Items.Clear()
        ' The calculated values belong to the old selection: Fill waits for a new calculation.
        EQFILL.Enabled = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim count As Integer
            Dim addresses() As Byte
            Dim i As Integer
            Dim fillValue As Byte
            Dim total As Integer = UBound(Lookup)
            ' Writes one constant to every selected row with no equation step, so it works whether
            ' or not EQCAL_Click has been run.
            count = values.SelectedIndices.Count
            If count = 0 Then
                MsgBox("No Memory Locations were Selected")
                Exit Sub
            Else
                CALVAL.Items.Clear()
                CALVAL.Items.Add("Please Waite.")
                CALVAL.Items.Add("values are being written to memory")
                System.Windows.Forms.Application.DoEvents()
                ' When RadioButton1 is checked the box holds hex, so &h is prefixed before CByte;
                ' otherwise the text converts as decimal. Blank text or a value over 255 throws
                ' and goes to HandleException.
                If RadioButton1.Checked = False Then
                    fillValue = TextBox1.Text
                Else : fillValue = CByte("&h" & TextBox1.Text)
                End If
                ReDim addresses(count)
                For i = 0 To count - 1
                    addresses(i) = values.SelectedIndices(i)
                    SFP_.frmMain.Writebyte(RD29EE, addresses(i), fillValue)
                    'value set
                Next
                ReadValues()
                CALVAL.Items.Clear()
                ' Follows the same reload-then-reset order as EQFILL_Click.
                frmMain.uCReset_Click(frmMain.uCReset, EventArgs.Empty)
            End If


        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            Dim newtext As String
            Dim temp1 As String
            If RadioButton1.Checked = True Then
                ' The result of checkvalue replaces the text, and writing TextBox1.Text raises
                ' this handler again only when the text actually changes.
                newtext = checkvalue(TextBox1.Text)
                TextBox1.Text = newtext
            Else
                ' Decimal mode: non-numeric text becomes 00 and anything over 255 becomes 255, so
                ' 300 ends up as 255. The value then goes through hex so that checkvalue can be
                ' applied, and is written back in decimal.
                If Not (IsNumeric(TextBox1.Text)) Then TextBox1.Text = "00"
                If CInt(TextBox1.Text) > 255 Then TextBox1.Text = "255"
                temp1 = Hex$(CInt(TextBox1.Text))
                newtext = checkvalue(temp1)
                TextBox1.Text = CInt("&h" & newtext)
            End If

        Catch ex As Exception
            frmMain.HandleException(Me.Name, ex)
        End Try
    End Sub
End Class
