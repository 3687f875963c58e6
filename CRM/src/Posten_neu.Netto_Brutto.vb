' Keeps the net and gross sale price fields of a docked item form in step and works out a line's
' totals and discount. The two radio buttons choose which price can be edited. Each change of
' radio button or VAT rate recomputes the other price from the editable one, using the VAT combo
' box value as a percentage. Set_Rabat multiplies both unit prices by the quantity, derives the
' total discount amount from the discount percentage, and records in Rabatt_Flag whether the
' discount went to gross or net. It returns False after showing a message when any field fails to
' convert. RoundCorrect is the rounding Set_Rabat relies on.
Partial Public Class Posten_neu
    Inherits WeifenLuo.WinFormsUI.Docking.DockContent

    ''' <summary>
    ''' CheckedChanged fires for both the newly checked and the newly unchecked button, so this
    ''' handler and the gross handler both run on a switch. Only the checked side changes which text
    ''' box is enabled.
    ''' </summary>
    Private Sub RadioButtonNetto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonNetto.CheckedChanged
        If RadioButtonNetto.Checked = True Then
            Me.TextBox_VK_Netto.Enabled = True
            Me.TextBox_VK_brutto.Enabled = False
        End If
        Try
            Dim Brutto As Double
            Dim Netto As Double
            Dim MwSt As Double
            If RadioButtonNetto.Checked = True Then
                Netto = CDbl(Me.TextBox_VK_Netto.Text)
                MwSt = CDbl(Me.ComboBox_MwSt.Text)
                ' Example: net 100 at rate 19 gives 100 * 119 / 100 = 119, shown with two
                ' decimals. The Else branch divides instead, so gross 119 at 19 gives back 100.
                Brutto = Netto * ((MwSt + 100) / 100)
                Me.TextBox_VK_brutto.Text = Brutto.ToString("#0.#0")

            Else
                Brutto = CDbl(Me.TextBox_VK_brutto.Text)
                MwSt = CDbl(Me.ComboBox_MwSt.Text)
                Netto = Brutto / ((MwSt + 100) / 100)
                Me.TextBox_VK_Netto.Text = Netto.ToString("#0.#0")
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub RadioButtonBrutto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonBrutto.CheckedChanged
        If RadioButtonBrutto.Checked = True Then
            Me.TextBox_VK_Netto.Enabled = False
            Me.TextBox_VK_brutto.Enabled = True
        End If
        Try
            Dim Brutto As Double
            Dim Netto As Double
            Dim MwSt As Double
            ' The direction is chosen by the net button here too, so whichever button is checked
            ' decides which field is the source.
            If RadioButtonNetto.Checked = True Then
                Netto = CDbl(Me.TextBox_VK_Netto.Text)
                MwSt = CDbl(Me.ComboBox_MwSt.Text)
                Brutto = Netto * ((MwSt + 100) / 100)
                Me.TextBox_VK_brutto.Text = Brutto.ToString("#0.#0")

            Else
                Brutto = CDbl(Me.TextBox_VK_brutto.Text)
                MwSt = CDbl(Me.ComboBox_MwSt.Text)
                Netto = Brutto / ((MwSt + 100) / 100)
                Me.TextBox_VK_Netto.Text = Netto.ToString("#0.#0")
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub ComboBox_Mwst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_MwSt.SelectedIndexChanged
        Try
            Dim Info As New PostenInfo
            Dim Brutto As Double
            Dim Netto As Double
            Dim MwSt As Double
            If RadioButtonNetto.Checked = True Then
                Netto = CDbl(Me.TextBox_VK_Netto.Text)
                MwSt = CDbl(Me.ComboBox_MwSt.Text)
                ' Unlike the radio handlers, the result is rounded to two places before
                ' formatting.
                Brutto = Info.RoundCorrect(Netto * ((MwSt + 100) / 100), 2)
                Me.TextBox_VK_brutto.Text = Brutto.ToString("#0.#0")

            Else
                Brutto = CDbl(Me.TextBox_VK_brutto.Text)
                MwSt = CDbl(Me.ComboBox_MwSt.Text)
                Netto = Info.RoundCorrect(Brutto / ((MwSt + 100) / 100), 2)
                Me.TextBox_VK_Netto.Text = Netto.ToString("#0.#0")
            End If

        Catch ex As Exception

        End Try
    End Sub
    Function Set_Rabat()
        Try
            Brutto_Einzel = Me.TextBox_VK_brutto.Text
            tempb = Brutto_Einzel
            ' Each total is rounded to two decimals, parsed back and formatted, so the stored
            ' string always shows two decimals.
            Bruttobetrag = CStr(RoundCorrect(((CDbl(Brutto_Einzel)) * Convert.ToDouble(NumericUpDown_Menge.Value)), 2))
            Dim brutto As Double = CDbl(Bruttobetrag)
            Bruttobetrag = brutto.ToString("#0.#0")
            Netto_Einzel = Me.TextBox_VK_Netto.Text
            tempn = Netto_Einzel
            Nettobetrag = CStr(RoundCorrect(((CDbl(Netto_Einzel)) * Convert.ToDouble(NumericUpDown_Menge.Value)), 2))
            Dim netto As Double = CDbl(Nettobetrag)
            Nettobetrag = netto.ToString("#0.#0")
            ' Discount amount is the full total minus the discounted unit price times quantity.
            ' For unit net 10, quantity 3 and discount 10, this is 30.00 - 10 * 0.9 * 3 = 3.00.
            RBNetto_gesamt = CStr(RoundCorrect(CDbl(Nettobetrag) - ((CDbl(tempn)) * ((100 - CDbl(Me.TextBox_Rabatt.Text)) / 100)) * Convert.ToDouble(NumericUpDown_Menge.Value), 2))
            Dim rn As Double = CDbl(RBNetto_gesamt)
            RBNetto_gesamt = rn.ToString("#0.#0")
            ' The gross discount amount is not reformatted and is subtracted only in the gross
            ' branch below.
            RBBrutto_gesamt = CStr(RoundCorrect(CDbl(Bruttobetrag) - ((CDbl(tempb)) * ((100 - CDbl(Me.TextBox_Rabatt.Text)) / 100)) * Convert.ToDouble(NumericUpDown_Menge.Value), 2))
            If CDbl(Me.TextBox_Rabatt.Text) > 0 Then
                If Me.RadioButtonBrutto.Checked = True Then
                    Rabatt_Flag = "B"
                    ' Only the gross total drops here, while Nettobetrag keeps the undiscounted
                    ' total.
                    Bruttobetrag = CStr(CDbl(Bruttobetrag) - CDbl(RBBrutto_gesamt))
                    Dim bruttob As Double = CDbl(Bruttobetrag)
                    Bruttobetrag = bruttob.ToString("#0.#0")
                Else
                    Rabatt_Flag = "N"
                    Nettobetrag = CStr(CDbl(Nettobetrag) - CDbl(RBNetto_gesamt))
                    Dim nettob As Double = CDbl(Nettobetrag)
                    Nettobetrag = nettob.ToString("#0.#0")
                    ' Gross is rebuilt from the discounted net total and the VAT rate rather than
                    ' being discounted separately.
                    Bruttobetrag = CStr(RoundCorrect(CDbl(Nettobetrag) * ((100 + CDbl(Me.ComboBox_MwSt.Text)) / 100), 2))
                    Dim brutob As Double = CDbl(Bruttobetrag)
                    Bruttobetrag = brutob.ToString("#0.#0")
                End If
            Else
                ' A discount of zero or below counts as none: both discount amounts become "0" and
                ' the flag is "B".
                Rabatt_Flag = "B"
                RBNetto_gesamt = CStr(0)
                RBBrutto_gesamt = CStr(0)
            End If
            Return True
        Catch ex As Exception
            ' Any non-numeric field aborts the calculation here, and the caller does not save.
            MessageBox.Show(ex.Message, "Fehler: Posten_Neu - Set_Rabatt", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function
    Function RoundCorrect(ByVal value As Double, ByVal decimals As Integer) As Double
        ' Rounds half away from zero by setting the sign aside, scaling, adding 0.5 and flooring.
        ' For example, 2.125 becomes 212.5 + 0.5 = 213, giving 2.13, and -2.125 gives -2.13. Zero
        ' stays zero because Sign returns 0.
        Dim r As Integer = Math.Sign(value)
        value = Math.Abs(value)

        value *= CDbl(Math.Pow(10, decimals))
        value += 0.5
        value = CDbl(Math.Floor(value) / Math.Pow(10, decimals))
        Return r * value
    End Function
End Class
