''' <summary>
''' Collects how the bill total in RacunSuma is paid across the amount boxes T1, T2 and T3, and once
''' the payment covers it, passes the split and the change back through shared variables. Load shows
''' the total and resets Stampa. Typing is limited to digits and a dot, and Enter in a box
''' recalculates the balance through sabira. Enter in T3 confirms the payment: it rejects T2, or T2
''' plus T3, exceeding the total, puts the full amount in T1 when nothing was typed, and enables
''' cmdStampa only when nothing is left to pay. Clicking cmdStampa writes Gotovina, Cek, Kartica and
''' Kusur and sets Stampa True before closing, so Stampa separates a confirmed payment from a closed
''' form.
''' </summary>
Public Class frmKasaPlacanje

    Private Sub frmKasaPlacanje_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        NazivForme = Me

    End Sub

    Private Sub frmKasaPlacanje_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdStampa.Enabled = False
        lblIznosRacuna.Text = Format(RacunSuma, "#,##0.00")
        If DaLiJeStartovanLink() = False Then
            Label10.Visible = True
        Else
            Label10.Visible = False
        End If
        NazivForme = Me
        ' Only cmdStampa_Click sets Stampa back to True, so leaving the form any other way leaves
        ' it False.
        Stampa = False

    End Sub

    Private Sub Cmd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdStampa.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Return Then
        End If

    End Sub

    Private Sub T1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1.KeyDown, T2.KeyDown, T3.KeyDown
        StojiNaTB = sender

        ' ImePolja is also read by T1_KeyPress. KeyDown fires before KeyPress, so it names the box
        ' being typed in.
        ImePolja = StojiNaTB.Name

        Select Case e.KeyCode
            Case Keys.Enter
                Select Case ImePolja
                    Case "T1"
                        sabira()
                        Skok(StojiNaTB)
                    Case "T2"
                        sabira()
                        Skok(StojiNaTB)
                    Case "T3"
                        ' With a total of 100, T2 at 120 clears all three boxes, while T2 60 plus
                        ' T3 50 (110) clears T1 and T2 but keeps T3.
                        If Val(T2.Text) > RacunSuma Then
                            T1.Text = ""
                            T2.Text = ""
                            T3.Text = ""
                            ' Calling T1_Enter directly with T3 selects its text, highlights it
                            ' and moves focus there.
                            T1_Enter(T3, e)
                            Exit Sub
                        ElseIf Math.Round(Val(T2.Text) + Val(T3.Text), 2) > RacunSuma Then
                            T1.Text = ""
                            T2.Text = ""
                            T1_Enter(T3, e)
                            Exit Sub
                        End If
                        If Val(T1.Text) + Val(T2.Text) + Val(T3.Text) = 0 Then
                            ' Pressing Enter through empty boxes treats the bill as paid in full
                            ' in T1.
                            T1.Text = RacunSuma
                        End If
                        sabira()
                        ' Printing unlocks only when the payment covers the bill, and the three
                        ' amounts are then locked as confirmed; a shortfall beeps and returns
                        ' to the card box.
                        If Val(lblZaUplatu.Text) >= 0 Then
                            lblUplataKusur.Text = "Kusur"
                            T3.Enabled = False
                            T1.Enabled = False
                            T2.Enabled = False
                            cmdStampa.Enabled = True
                            cmdStampa.Focus()
                        Else
                            Console.Beep()
                            T1_Enter(T3, e)
                            Exit Sub
                        End If
                End Select
            Case Keys.Escape
                Select Case ImePolja
                    Case "T1"
                        Close()
                    Case Else
                        Nazad(StojiNaTB)
                End Select
            Case Keys.F1
                Select Case ImePolja
                    Case "T1" To PosTex
                End Select
            Case Keys.F10
                MsgBox("Taster F10 za sada nema funkciju !", MsgBoxStyle.Information, "Obavestenje")
        End Select

    End Sub

    Private Sub sabira()
        Dim x As Double
        ' Format to "0.00" and conversion back to Double round the balance to two decimals. For
        ' example, 10 paid against 7.5 gives 2.5, and 5 paid gives -2.5.
        x = Format(Val(T1.Text) + Val(T2.Text) + Val(T3.Text) - RacunSuma, "0.00")

        lblZaUplatu.Text = x
        If x < 0 Then
            lblZaUplatu.BackColor = Color.Pink
            lblUplataKusur.Text = "Za uplatu"
        Else
            lblZaUplatu.BackColor = Color.LawnGreen
            lblUplataKusur.Text = "Kusur"
        End If

        lblZaUplatu.Text = Format(x, "#,##0.00")
    End Sub

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        Gotovina = Val(T1.Text)
        Cek = Val(T2.Text)
        Kartica = Val(T3.Text)
        ' This parses the "#,##0.00" text that sabira left in the label, group separators
        ' included, instead of recomputing the amounts.
        Kusur = CDbl(lblZaUplatu.Text)
        Stampa = True

        Me.Close()

    End Sub

    Private Sub T1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T1.KeyPress, T2.KeyPress, T3.KeyPress
        ' Backspace is let through unchanged, so digits can still be erased.
        If e.KeyChar = Chr(Keys.Back) Then
            Exit Sub
        End If

        If e.KeyChar = "[" Then e.KeyChar = Chr(0)
        If ImePolja = "T1" Or ImePolja = "T2" Or ImePolja = "T3" Then
            strCeliBrojevi = "0123456789."
            ' Setting KeyChar to Chr(0) drops any character that is not a digit or a dot.
            If InStr(strCeliBrojevi, e.KeyChar) = 0 Then
                e.KeyChar = Chr(0)
            End If
        End If
    End Sub

    Private Sub T1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Enter, T3.Enter, T2.Enter
        StojiNaTB = sender
        StojiNaTB.Select(0, Len(StojiNaTB.Text))
        StojiNaTB.BackColor = Color.Yellow
        StojiNaTB.Focus()
    End Sub

    Private Sub T1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Leave, T3.Leave, T2.Leave
        StojiNaTB.BackColor = Color.White
    End Sub

    Private Sub frmKasaPlacanje_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CloseMinForma(Me)
        Me.Dispose()
    End Sub

    Private Sub ResizeMinMax(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        MinMaxForma(Me)
    End Sub
End Class
