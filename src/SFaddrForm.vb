''' <summary>
''' Edits a shared 32-entry byte table, gtvSKSFTAB, through 32 label and combo pairs, laid out
''' according to the global gtvIFPRTCL. On load it snapshots the globals with savegtvs and raises
''' slayer. Each combo change writes straight into the table. OK keeps the edits, while Cancel
''' restores the snapshot with loadgtvs unless checkvars returns true. initform redraws every
''' control from the globals and is re-run after Clear or after a count changes; initcomplete stays
''' 0 while it runs so the handlers ignore the selection changes it causes.
''' </summary>
Friend Class SFaddrForm
	Inherits System.Windows.Forms.Form
    Dim N As Integer
    Dim M As Integer
    Dim x As String
    Dim initcomplete As Integer
    Dim MySFLabels(32) As System.Windows.Forms.Label
    Dim MySFCombos(32) As System.Windows.Forms.ComboBox

    Private Sub SFaddrForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Icon = New Drawing.Icon(Me.GetType, "Selrovo.ico")
        ' The snapshot is taken before any edit so Cancel can roll every global back; slayer is
        ' lowered again by OK or Cancel.
        savegtvs()
        slayer = slayer + 1
        For N = 0 To 31
            ' Find searches child containers too and takes the first match, so controls named
            ' Label1 to Label32 and ComboBox1 to ComboBox32 must exist or the index fails.
            MySFLabels(N) = Me.Controls.Find("Label" & (N + 1).ToString, True)(0)
            MySFCombos(N) = Me.Controls.Find("ComboBox" & (N + 1).ToString, True)(0)
            ' The shared change handler reads this Tag to learn which table slot the sender edits.
            MySFCombos(N).Tag = N.ToString
        Next N
        ' Items must be filled before initform sets SelectedIndex, otherwise the index would be
        ' out of range.
        initcontrols()
        initform()
    End Sub

    Private Sub initform()
        initcomplete = 0
        If gtvIFPRTCL = conIFPSKMP Then
            x = "Enter preamble bytes for RX and TX above. Values are given in decimal"
            x = x + " with the hexadecimal equivalent in brackets."
            LabelInfo.Text = x
        Else
            x = "Enter addresses to forward above. Addresses are given in decimal"
            x = x + " with the hexadecimal equivalent in brackets. Addresses may be"
            x = x + " entered in any order and in any of the boxes 1 to 32."
            LabelInfo.Text = x
        End If
        For N = 0 To 31
            If gtvIFPRTCL = conIFPSKMP Then
                ' N And 7 gives the position inside an 8-slot group, so N=18 is labelled TX 2 (Str
                ' adds a leading space).
                x = Str(N And 7)
                If N > 7 Then
                    x = "TX" + x
                Else
                    x = "RX" + x
                End If
                MySFLabels(N).Text = x
                ' Slots 8 to 15 and 24 to 31 have bit 8 set and are hidden, leaving RX in slots 0
                ' to 7 and TX in slots 16 to 23.
                If (N And 8) Then
                    MySFCombos(N).Visible = False
                    MySFLabels(N).Visible = False
                Else
                    MySFCombos(N).Visible = True
                    MySFLabels(N).Visible = True
                End If
            Else
                MySFLabels(N).Text = Str(N + 1)
                MySFCombos(N).Visible = True
                MySFLabels(N).Visible = True
            End If
            ' In conIFPSKSF mode index 0 is "empty", so the value is shifted by one: a value of 10
            ' selects index 11 ("10 (0A)"), and 255 becomes 256, is clamped to 0 and shows
            ' "empty".
            M = gtvSKSFTAB(N)
            If gtvIFPRTCL = conIFPSKSF Then M += 1
            If M > 255 Then M = 0
            MySFCombos(N).SelectedIndex = M
        Next N

        If gtvIFPRTCL = conIFPSKMP Then
            ComboNRXB.Visible = True
            ComboNTXB.Visible = True
            ComboNRXB.SelectedIndex = gtvMATCHNO
            ComboNTXB.SelectedIndex = gtvSFINSNO
            LabelNRXB.Visible = True
            LabelNTXB.Visible = True

            For N = 0 To 7
                If N > gtvMATCHNO - 1 Then
                    MySFCombos(N).Enabled = False
                Else
                    MySFCombos(N).Enabled = True
                End If
            Next N
            ' Only the first gtvMATCHNO RX slots and the first gtvSFINSNO TX slots are enabled;
            ' with gtvMATCHNO=3, RX 0 to RX 2 are enabled.
            For N = 0 To 31
                If N <= 15 And (gtvMATCHNO - 1) >= N Then
                    MySFCombos(N).Enabled = True
                    MySFLabels(N).Enabled = True
                ElseIf N > 15 And (gtvSFINSNO - 1 >= (N - 16)) Then
                    MySFCombos(N).Enabled = True
                    MySFLabels(N).Enabled = True
                Else
                    MySFCombos(N).Enabled = False
                    MySFLabels(N).Enabled = False
                End If
            Next N
        Else
            ComboNRXB.Visible = False
            ComboNTXB.Visible = False
            LabelNRXB.Visible = False
            LabelNTXB.Visible = False
            For N = 0 To 31
                MySFCombos(N).Enabled = True
            Next N
        End If
        initcomplete = 1
    End Sub

    Private Sub initcontrols()
        ComboNRXB.Items.Clear()
        ComboNTXB.Items.Clear()
        ' The items run from 0 to 8, so each SelectedIndex equals the count it shows.
        For N = 0 To 8
            x = Str(N)
            ComboNRXB.Items.Add(x)
            ComboNTXB.Items.Add(x)
        Next N

        For N = 0 To 31
            MySFCombos(N).Items.Clear()
            ' Outside conIFPSKMP, index 0 is "empty" and indices 1 to 255 hold values 0 to 254; in
            ' conIFPSKMP all 256 indices equal their values.
            If gtvIFPRTCL <> conIFPSKMP Then
                MySFCombos(N).Items.Add("empty")
                For M = 0 To 254
                    x = Hex(M)
                    ' Pads to two hex digits, so 10 gives "A", then "0A".
                    Do While Len(x) < 2
                        x = "0" + x
                    Loop
                    x = Str(M) + "  (" + x + ")"
                    MySFCombos(N).Items.Add(x)
                Next M
            Else
                For M = 0 To 255
                    x = Hex(M)
                    Do While Len(x) < 2
                        x = "0" + x
                    Loop
                    x = Str(M) + "  (" + x + ")"
                    MySFCombos(N).Items.Add(x)
                Next M
            End If
        Next N
    End Sub

    Private Sub Commandclr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandclr.Click
        If initcomplete = 0 Then Exit Sub
        For N = 0 To 31

            ' A value of 255 shows as "empty" in conIFPSKSF mode and as "255 (FF)" in conIFPSKMP
            ' mode.
            gtvSKSFTAB(N) = 255
        Next N
        ' Redrawing updates the combos, and initcomplete keeps the handlers from writing those
        ' changes back.
        initform()
    End Sub


    Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandok.Click
        ' Edits are already in the globals, so closing keeps them.
        slayer = slayer - 1
        Me.Close()
    End Sub

    Private Sub commandcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Commandcancel.Click
        ' When checkvars returns true the form stays open and nothing is restored.
        If checkvars() Then Exit Sub
        slayer = slayer - 1
        loadgtvs()
        Me.Close()
    End Sub

    Private Sub MySFCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged, ComboBox3.SelectedIndexChanged, ComboBox4.SelectedIndexChanged, _
        ComboBox5.SelectedIndexChanged, ComboBox6.SelectedIndexChanged, ComboBox7.SelectedIndexChanged, ComboBox8.SelectedIndexChanged, _
        ComboBox9.SelectedIndexChanged, ComboBox10.SelectedIndexChanged, ComboBox11.SelectedIndexChanged, ComboBox12.SelectedIndexChanged, _
        ComboBox13.SelectedIndexChanged, ComboBox14.SelectedIndexChanged, ComboBox15.SelectedIndexChanged, ComboBox16.SelectedIndexChanged, _
        ComboBox17.SelectedIndexChanged, ComboBox18.SelectedIndexChanged, ComboBox19.SelectedIndexChanged, ComboBox20.SelectedIndexChanged, _
        ComboBox21.SelectedIndexChanged, ComboBox22.SelectedIndexChanged, ComboBox23.SelectedIndexChanged, ComboBox24.SelectedIndexChanged, _
        ComboBox25.SelectedIndexChanged, ComboBox26.SelectedIndexChanged, ComboBox27.SelectedIndexChanged, ComboBox28.SelectedIndexChanged, _
        ComboBox29.SelectedIndexChanged, ComboBox30.SelectedIndexChanged, ComboBox31.SelectedIndexChanged, ComboBox32.SelectedIndexChanged
        Dim comboIndex As Integer = sender.tag
        If initcomplete = 0 Then Exit Sub 'ignore this during initialisation
        M = MySFCombos(comboIndex).SelectedIndex
        ' Reverses the one-step shift from initform; index 0 ("empty") becomes -1 and is stored as
        ' 255.
        If gtvIFPRTCL = conIFPSKSF Then M -= 1
        If M < 0 Then M = 255
        gtvSKSFTAB(comboIndex) = M
    End Sub


    Private Sub comboNRXB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboNRXB.SelectedIndexChanged
        If initcomplete = 0 Then Exit Sub 'ignore this during initialisation
        ' initform runs again so the slot enabling follows the new count.
        gtvMATCHNO = ComboNRXB.SelectedIndex
        initform()
    End Sub

    Private Sub comboNTXB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboNTXB.SelectedIndexChanged
        If initcomplete = 0 Then Exit Sub 'ignore this during initialisation
        gtvSFINSNO = ComboNTXB.SelectedIndex
        initform()
    End Sub

End Class
