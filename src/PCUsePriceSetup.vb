''' <summary>
''' A settings form for choosing one of three price structures (A, B or C) and editing the stored
''' parameters of the chosen one. On load it reads the stored structure type from clsMDBConn. It
''' then shows the matching group box, checks the matching radio button and fills the text boxes
''' from the stored values. Clicking a radio button swaps which group box is visible and moves Save,
''' Cancel, the note label and the form's height to fit. Save checks every field of the selected
''' option, stopping at the first failure, then writes through clsMDBConn and closes the form.
''' </summary>
Public Class PCUsePriceSetup

    ''' <summary>
    ''' Maps the stored type to a layout: "1" selects option C with both group boxes hidden, "2"
    ''' selects A and "3" selects B. Any other value matches no branch, so the designer layout and
    ''' radio states stay as they are. If a radio button was not already checked, setting Checked
    ''' raises its CheckedChanged event, and that handler also loads the stored values. So for "2"
    ''' or "3" the text boxes may be filled twice, which gives the same result.
    ''' </summary>
    Private Sub PCUsePriceSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As New clsMDBConn
        Dim strStructureType As String

        strStructureType = obj.getPriceStructureType()
        If strStructureType = "1" Then
            GBOptionA.Visible = False
            GBOptionB.Visible = False
            RDOptC.Checked = True

            ' These positions and this height match RDOptC_CheckedChanged exactly, so a layout
            ' change must be made in both places.
            btnSave.Top = 130
            btnCancel.Top = 130
            lblNote.Top = 154
            Me.Height = 220
        ElseIf strStructureType = "2" Then
            ' If we have data from A
            GBOptionA.Visible = True
            GBOptionB.Visible = False

            ' Same numbers as RdoptA_CheckedChanged, which applies this layout when the user
            ' clicks option A.
            btnSave.Top = 260
            btnCancel.Top = 260
            lblNote.Top = 284
            Me.Height = 355
            RdoptA.Checked = True
            setOptionAText()

            ' and set text boxese

        ElseIf strStructureType = "3" Then
            ' If we have data from B
            GBOptionA.Visible = False
            GBOptionB.Visible = True

            ' Same numbers as RdOptB_CheckedChanged. Option B needs the tallest form because its
            ' group box holds six rows plus the fixed-rate and discount fields.
            btnSave.Top = 460
            btnCancel.Top = 460
            lblNote.Top = 484
            Me.Height = 550

            RdOptB.Checked = True
            setOptionBText()
        End If


    End Sub


    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    End Sub

    ''' <summary>
    ''' Handles Click, not CheckedChanged, so this layout is applied only when the user clicks the
    ''' button. Setting Checked in code, as Load does, does not run it, which is why Load repeats
    ''' the layout itself.
    ''' </summary>
    Private Sub RdoptA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoptA.Click
        GBOptionA.Visible = True
        GBOptionB.Visible = False
        btnSave.Top = 260
        btnCancel.Top = 260
        lblNote.Top = 284
        Me.Height = 355

    End Sub

    ''' <summary>
    ''' Option C has no parameters, so both group boxes are hidden and the buttons move up into the
    ''' space they leave.
    ''' </summary>
    Private Sub RDOptC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDOptC.Click
        GBOptionA.Visible = False
        GBOptionB.Visible = False
        btnSave.Top = 130
        btnCancel.Top = 130
        lblNote.Top = 154
        Me.Height = 220

    End Sub

    ''' <summary>
    ''' Shows only group B and pushes the buttons and note down below it.
    ''' </summary>
    Private Sub RdOptB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdOptB.Click
        GBOptionA.Visible = False
        GBOptionB.Visible = True
        btnSave.Top = 460
        btnCancel.Top = 460
        lblNote.Top = 484
        Me.Height = 550


    End Sub

    ''' <summary>
    ''' Saves whichever option is checked. For A and B each field is tested for empty text first and
    ''' then with IsNumeric. The first failure shows a critical message, moves focus to that box and
    ''' exits, so nothing is saved until every field passes. If no radio button is checked, no
    ''' branch runs and the form stays open.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim obj As New clsMDBConn

        If RdoptA.Checked Then
            If txtoptAfirstcost.Text = "" Then
                MsgBox("First minutes required!", MsgBoxStyle.Critical)
                txtoptAfirstcost.Focus()
                Exit Sub
            End If

            If Not IsNumeric(txtoptAfirstcost.Text) Then
                MsgBox("First minutes must be numeric!", MsgBoxStyle.Critical)
                txtoptAfirstcost.Focus()
                Exit Sub
            End If


            If txtOptAmin.Text = "" Then
                MsgBox("First cost required!", MsgBoxStyle.Critical)
                txtOptAmin.Focus()
                Exit Sub
            End If

            If Not IsNumeric(txtOptAmin.Text) Then
                MsgBox("First cost must be numeric!", MsgBoxStyle.Critical)
                txtOptAmin.Focus()
                Exit Sub
            End If


            If txtOptABlockcost.Text = "" Then
                MsgBox("Cost of fixed rate required!", MsgBoxStyle.Critical)
                txtOptABlockcost.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptABlockcost.Text) Then
                MsgBox("Fixed rate cost must be numeric!", MsgBoxStyle.Critical)
                txtOptABlockcost.Focus()
                Exit Sub
            End If

            If txtOptAfixedblockmin.Text = "" Then
                MsgBox("Minutes for fixed rate required!", MsgBoxStyle.Critical)
                txtOptAfixedblockmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptAfixedblockmin.Text) Then
                MsgBox("Minutes for fixed rate must be numeric!", MsgBoxStyle.Critical)
                txtOptAfixedblockmin.Focus()
                Exit Sub
            End If

            If txtOptADiscountSeconds.Text = "" Then
                MsgBox("Seconds discount required!", MsgBoxStyle.Critical)
                txtOptADiscountSeconds.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptADiscountSeconds.Text) Then
                MsgBox("Seconds discount must be numeric!", MsgBoxStyle.Critical)
                txtOptADiscountSeconds.Focus()
                Exit Sub
            End If


            ' The argument order here (min, first cost, block cost, discount seconds, fixed-block
            ' minutes) differs from both the validation order and the order
            ' getOptionApriceStructure returns. Any change must follow saveoptionA's parameter
            ' order, not the order of the text boxes.
            obj.saveoptionA(txtOptAmin.Text, txtoptAfirstcost.Text, txtOptABlockcost.Text, txtOptADiscountSeconds.Text, txtOptAfixedblockmin.Text)
            ' Runs after saveoptionA returns and before the form closes.
            SetOptionAVariables()
            Me.Close()
        ElseIf RdOptB.Checked Then
            ' Option B holds six rows, each with a minutes value and a cost. The minutes must not
            ' decrease from one row to the next.
            If txtOptB1stblock.Text = "" Then
                MsgBox("1st row minutes required!", MsgBoxStyle.Critical)
                txtOptB1stblock.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB1stblock.Text) Then
                MsgBox("1st row minutes must be numeric!", MsgBoxStyle.Critical)
                txtOptB1stblock.Focus()
                Exit Sub
            End If
            If txtOptB1stmin.Text = "" Then
                MsgBox("1st row cost required!", MsgBoxStyle.Critical)
                txtOptB1stmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB1stmin.Text) Then
                MsgBox("1st row cost must be numeric!", MsgBoxStyle.Critical)
                txtOptB1stmin.Focus()
                Exit Sub
            End If

            If txtOptB2ndBlock.Text = "" Then
                MsgBox("2nd row minutes required!", MsgBoxStyle.Critical)
                txtOptB2ndBlock.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB2ndBlock.Text) Then
                MsgBox("2nd row minutes must be numeric!", MsgBoxStyle.Critical)
                txtOptB2ndBlock.Focus()
                Exit Sub
            End If
            ' Val turns the already IsNumeric-checked text into numbers, so the comparison is
            ' numeric rather than alphabetical. For example, 1st = 10 and 2nd = 5 is rejected
            ' because 10 > 5, while 10 and 10 passes. Only neighbouring rows are compared, but
            ' because every link from 1st to 6th is checked in turn, the whole sequence ends up
            ' non-decreasing.
            If Val(txtOptB1stblock.Text) > Val(txtOptB2ndBlock.Text) Then
                MsgBox("2nd row minutes must be equal to or greater than first row minutes!", MsgBoxStyle.Critical)
                txtOptB2ndBlock.Focus()
                Exit Sub
            End If

            If txtOptB2ndmin.Text = "" Then
                MsgBox("2nd row Cost required!", MsgBoxStyle.Critical)
                txtOptB2ndmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB2ndmin.Text) Then
                MsgBox("2nd row  Cost must be numeric!", MsgBoxStyle.Critical)
                txtOptB2ndmin.Focus()
                Exit Sub
            End If

            If txtOptB3rdBlock.Text = "" Then
                MsgBox("3rd row minutes required!", MsgBoxStyle.Critical)
                txtOptB3rdBlock.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB3rdBlock.Text) Then
                MsgBox("3rd row minutes must be numeric!", MsgBoxStyle.Critical)
                txtOptB3rdBlock.Focus()
                Exit Sub
            End If
            ' Focus goes to the later row's box because that is the value the message asks the
            ' user to raise.
            If Val(txtOptB2ndBlock.Text) > Val(txtOptB3rdBlock.Text) Then
                MsgBox("3rd row minutes must be equal to or greater than 2nd row minutes!", MsgBoxStyle.Critical)
                txtOptB3rdBlock.Focus()
                Exit Sub
            End If

            If txtOptB3rdmin.Text = "" Then
                MsgBox("3rd row Cost required!", MsgBoxStyle.Critical)
                txtOptB3rdmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB3rdmin.Text) Then
                MsgBox("3rd row Cost must be numeric!", MsgBoxStyle.Critical)
                txtOptB3rdmin.Focus()
                Exit Sub
            End If

            If txtOptB4thblock.Text = "" Then
                MsgBox("4th row minutes required!", MsgBoxStyle.Critical)
                txtOptB4thblock.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB4thblock.Text) Then
                MsgBox("4th row minutes must be numeric!", MsgBoxStyle.Critical)
                txtOptB4thblock.Focus()
                Exit Sub
            End If
            If Val(txtOptB3rdBlock.Text) > Val(txtOptB4thblock.Text) Then
                MsgBox("4th row minutes must be equal to or greater than 3rd row minutes!", MsgBoxStyle.Critical)
                txtOptB4thblock.Focus()
                Exit Sub
            End If

            If txtOptB4thmin.Text = "" Then
                MsgBox("4th row  Cost required!", MsgBoxStyle.Critical)
                txtOptB4thmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB4thmin.Text) Then
                MsgBox("4th row Cost must be numeric!", MsgBoxStyle.Critical)
                txtOptB4thmin.Focus()
                Exit Sub
            End If
            If txtOptB5thblock.Text = "" Then
                MsgBox("5th row minutes required!", MsgBoxStyle.Critical)
                txtOptB5thblock.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB5thblock.Text) Then
                MsgBox("5th row minutes must be numeric!", MsgBoxStyle.Critical)
                txtOptB5thblock.Focus()
                Exit Sub
            End If
            If Val(txtOptB4thblock.Text) > Val(txtOptB5thblock.Text) Then
                MsgBox("5th row minutes must be equal to or greater than 4th row minutes!", MsgBoxStyle.Critical)
                txtOptB5thblock.Focus()
                Exit Sub
            End If
            If txtOptB5thmin.Text = "" Then
                MsgBox("5th row cost required!", MsgBoxStyle.Critical)
                txtOptB5thmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB5thmin.Text) Then
                MsgBox("5th row Cost must be numeric!", MsgBoxStyle.Critical)
                txtOptB5thmin.Focus()
                Exit Sub
            End If


            If txtOptB6thblock.Text = "" Then
                MsgBox("6th row minutes required!", MsgBoxStyle.Critical)
                txtOptB6thblock.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB6thblock.Text) Then
                MsgBox("6th row minutes must be numeric!", MsgBoxStyle.Critical)
                txtOptB6thblock.Focus()
                Exit Sub
            End If
            ' This is the last link in the chain, so after it 1st ≤ 2nd ≤ … ≤ 6th holds for the
            ' minutes. The costs are only checked for presence and being numeric.
            If Val(txtOptB5thblock.Text) > Val(txtOptB6thblock.Text) Then
                MsgBox("6th row minutes must be equal to or greater than 5th row minutes!", MsgBoxStyle.Critical)
                txtOptB6thblock.Focus()
                Exit Sub
            End If

            If txtOptB6thmin.Text = "" Then
                MsgBox("6th row Cost required!", MsgBoxStyle.Critical)
                txtOptB6thmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptB6thmin.Text) Then
                MsgBox("6th row Cost must be numeric!", MsgBoxStyle.Critical)
                txtOptB6thmin.Focus()
                Exit Sub
            End If


            ' The fixed-rate cost and minutes are only checked for empty and numeric text. They
            ' are not compared with the six rows' minutes or costs.
            If txtOptBfixedblockCost.Text = "" Then
                MsgBox("Cost required when rate becomes fixed!", MsgBoxStyle.Critical)
                txtOptBfixedblockCost.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptBfixedblockCost.Text) Then
                MsgBox("Costmust be numeric when rate becomes fixed!", MsgBoxStyle.Critical)
                txtOptBfixedblockCost.Focus()
                Exit Sub
            End If

            If txtoptBfixedblockmin.Text = "" Then
                MsgBox("Minutes required when rate becomes fixed!", MsgBoxStyle.Critical)
                txtoptBfixedblockmin.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtoptBfixedblockmin.Text) Then
                MsgBox("Minutes  must be numeric when rate becomes fixed!", MsgBoxStyle.Critical)
                txtoptBfixedblockmin.Focus()
                Exit Sub
            End If

            If txtOptBsecondsdiscount.Text = "" Then
                MsgBox("Seconds discount required!", MsgBoxStyle.Critical)
                txtOptBsecondsdiscount.Focus()
                Exit Sub
            End If
            If Not IsNumeric(txtOptBsecondsdiscount.Text) Then
                MsgBox("Seconds discount must be numeric!", MsgBoxStyle.Critical)
                txtOptBsecondsdiscount.Focus()
                Exit Sub
            End If


            ' Arguments go as six minutes, six costs, fixed cost, fixed minutes and seconds
            ' discount. This is the same order as indices 0 to 14 read back in setOptionBText, so
            ' a save followed by a load puts each value into the same box.
            obj.saveoptionB(txtOptB1stblock.Text, txtOptB2ndBlock.Text, txtOptB3rdBlock.Text, txtOptB4thblock.Text, txtOptB5thblock.Text, txtOptB6thblock.Text, _
                           txtOptB1stmin.Text, txtOptB2ndmin.Text, txtOptB3rdmin.Text, txtOptB4thmin.Text, txtOptB5thmin.Text, txtOptB6thmin.Text, _
                           txtOptBfixedblockCost.Text, txtoptBfixedblockmin.Text, txtOptBsecondsdiscount.Text)
            SetOptionBVariables()
            Me.Close()
        ElseIf RDOptC.Checked Then
            ' Option C takes no parameters, so it is saved without any validation.
            obj.saveoptionC()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the option A boxes from the array returned by getOptionApriceStructure. It indexes
    ''' positions 0 to 4 directly, so a shorter array raises an index-out-of-range exception here.
    ''' Nothing is trimmed or converted; the boxes get the strings exactly as returned.
    ''' </summary>
    Sub setOptionAText()
        Dim obj As New clsMDBConn
        Dim arrOptionA() As String

        arrOptionA = obj.getOptionApriceStructure
        'Firstcost, FirstMin, DiscountSecs, blockcost, Fixedmin
        txtoptAfirstcost.Text = arrOptionA(0)
        ' The stored order puts discount seconds at index 2 and block cost at index 3, which is
        ' not the order saveoptionA receives them in.
        txtOptAmin.Text = arrOptionA(1)
        txtOptADiscountSeconds.Text = arrOptionA(2)
        txtOptABlockcost.Text = arrOptionA(3)
        txtOptAfixedblockmin.Text = arrOptionA(4)

    End Sub

    ''' <summary>
    ''' Fills the option B boxes from fifteen positions: 0 to 5 are the row minutes, 6 to 11 the row
    ''' costs, 12 the fixed-rate cost, 13 the fixed-rate minutes and 14 the seconds discount. An
    ''' array shorter than fifteen raises an index-out-of-range exception.
    ''' </summary>
    Sub setOptionBText()
        Dim obj As New clsMDBConn
        Dim arrOptionB() As String

        arrOptionB = obj.getOptionBpriceStructure
        'b1min, b2min, b3min, b4min, b5min, b6min, bf1, bf2, bf3, bf4, bf5, bf6, bf7, bf8, discsecs
        txtOptB1stblock.Text = arrOptionB(0)
        txtOptB2ndBlock.Text = arrOptionB(1)
        txtOptB3rdBlock.Text = arrOptionB(2)
        txtOptB4thblock.Text = arrOptionB(3)
        txtOptB5thblock.Text = arrOptionB(4)
        txtOptB6thblock.Text = arrOptionB(5)


        txtOptB1stmin.Text = arrOptionB(6)
        txtOptB2ndmin.Text = arrOptionB(7)
        txtOptB3rdmin.Text = arrOptionB(8)
        txtOptB4thmin.Text = arrOptionB(9)
        txtOptB5thmin.Text = arrOptionB(10)
        txtOptB6thmin.Text = arrOptionB(11)


        txtOptBfixedblockCost.Text = arrOptionB(12)
        txtoptBfixedblockmin.Text = arrOptionB(13)
        txtOptBsecondsdiscount.Text = arrOptionB(14)

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when A becomes checked and when it becomes unchecked. Either way
    ''' the A boxes are reloaded from storage, so unsaved edits in them are discarded when the user
    ''' switches options.
    ''' </summary>
    Private Sub RdoptA_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdoptA.CheckedChanged
        setOptionAText()
    End Sub

    ''' <summary>
    ''' Works the same way for option B: any change in its checked state reloads the B boxes with
    ''' the stored values.
    ''' </summary>
    Private Sub RdOptB_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdOptB.CheckedChanged
        setOptionBText()
    End Sub

    Private Sub txtOptB1stblock_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOptB1stblock.TextChanged

    End Sub

    Private Sub RDOptC_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDOptC.CheckedChanged

    End Sub
End Class
