' Shows the state of the Lista row at IndexActuel and keeps the grid, date boxes and pickers in
' step with it. AffichageEtat sets the status label, alert and profit from the row's codes, then
' calls ReColor; ReColor flips CHKColor twice so CHKColor_CheckedChanged recolours every grid row
' from column 4. Keys in TBValAct drive data entry: Enter runs BMaJValAct_Click and moves
' IndexActuel with wrap-around, then the grid scrolls, selects the row and calls AfficheData. A
' column header click sorts Lista in place by swapping cell values between rows, after any pending
' deletions are saved or accepted.
Partial Public Class FBase

    ''' <summary>
    ''' A negative IndexActuel means no row, so the status, previous-date and profit controls are
    ''' hidden. LAlerte is hidden first, and each branch below shows it again only when it applies.
    ''' </summary>
    Private Sub AffichageEtat()
        Dim CLimiteInf As Single
        LAlerte.Visible = False
        If IndexActuel < 0 Then
            LEtat.Visible = False
            LBDatePrec.Visible = False
            TBenef.Visible = False
        Else
            Dim CValAct As Single = PointVirgule(Lista.Rows(IndexActuel).Item("ValAct"))
            LEtat.Visible = True
            LBDatePrec.Visible = True
            TBEtat.Text = Lista.Rows(IndexActuel).Item("Etat")
            ' The text is compared with integer cases, so it is converted to a number. A value
            ' outside -3 to 3 matches no case and leaves LEtat with the text and colours of the
            ' previous call.
            Select Case TBEtat.Text
                Case -3
                    LEtat.Text = "Acheter"
                    LEtat.BackColor = Color.Yellow
                    LEtat.ForeColor = Me.ForeColor
                    LAlerte.Visible = True
                    LAlerte.Text = String.Format("{0:0.00}", CValAct)
                    LAlerte.ForeColor = Color.Red
                Case -2
                    LEtat.Text = "Acheter ?"
                    LEtat.BackColor = Color.LightGreen
                    LEtat.ForeColor = Me.ForeColor
                    LAlerte.Visible = True
                    LAlerte.Text = String.Format("{0:0.00}", CValAct)
                    LAlerte.ForeColor = Color.Green
                Case -1
                    ' Case -1 hides the status label that was made visible just above.
                    LEtat.Visible = False
                    LAlerte.Visible = False
                Case 0
                    LEtat.Text = "Observer"
                    LEtat.BackColor = Me.BackColor
                    LEtat.ForeColor = Me.ForeColor
                    LAlerte.Visible = False
                Case 1
                    LEtat.Text = "Attendre"
                    LEtat.BackColor = Color.Yellow
                    LEtat.ForeColor = Color.Green
                Case 2
                    LEtat.Text = "Suivre"
                    LEtat.BackColor = Color.Yellow
                    LEtat.ForeColor = Color.Blue
                Case 3
                    LEtat.Text = " Vendre"
                    LEtat.BackColor = Color.Yellow
                    LEtat.ForeColor = Color.Red
                    LAlerte.Visible = False
            End Select
            ' For 1 and 2 the alert fires when the value is below the limit plus 1%. With
            ' LimiteInf 50 the threshold is 50.5, so a value of 50.3 shows "Proche 50.5".
            If TBEtat.Text = 1 Or TBEtat.Text = 2 Then   '' Suivre 
                TBLimite.Text = Lista.Rows(IndexActuel).Item("LimiteInf")
                CLimiteInf = PointVirgule(Lista.Rows(IndexActuel).Item("LimiteInf")) * 1.01
                If CValAct < CLimiteInf Then
                    LAlerte.Visible = True
                    LAlerte.Text = "Proche " & CLimiteInf
                    LAlerte.ForeColor = Color.Red
                End If
            End If
            LBDatePrec.Text = Lista.Rows(IndexActuel).Item("DateAct")
            TBValPrec.Text = Lista.Rows(IndexActuel).Item("ValAct")
            ' Profit is shown only for codes 0 and up. The "%" is removed only to pick the colour
            ' (red below zero, green otherwise), and the stored text is shown unchanged.
            If TBEtat.Text >= 0 Then
                TBenef.Visible = True
                If CSng(Lista.Rows(IndexActuel).Item("B_Act").ToString.Replace("%", "")) < 0 Then
                    TBenef.ForeColor = Color.Red
                Else
                    TBenef.ForeColor = Color.Green
                End If
                TBenef.Text = Lista.Rows(IndexActuel).Item("B_Act")
            Else
                TBenef.Visible = False
            End If
        End If
        ' Runs in both branches, so the grid colours are refreshed even when no row is selected.
        ReColor()
    End Sub
    ''' <summary>
    ''' A throwaway checkbox named "CHKMaintenant" makes the shared handler take its "today" branch.
    ''' The real box is ticked here because the handler only unticks the other one.
    ''' </summary>
    Private Sub TBDateAct_DoubleClick(sender As Object, e As EventArgs) Handles TBDateAct.DoubleClick
        Dim C As New CheckBox
        C.Name = "CHKMaintenant"
        CHKMaintenant.Checked = True
        CHKDateAct_Click(C, Nothing)
        C.Dispose()
    End Sub
    Private Sub CHKDateAct_Click(sender As Object, e As EventArgs) Handles CHKHier.Click, CHKMaintenant.Click
        TBDateAct.Clear()
        ' The dispatch uses sender.Name, so a sender with any other name only clears the date.
        ' Each box unticks the other, and the date is in the culture's short format.
        Select Case sender.Name
            Case "CHKHier"
                CHKMaintenant.Checked = False
                TBDateAct.Text = Now.AddDays(-1).ToShortDateString
                TBDateAct.Select(0, TBDateAct.Text.Length)
            Case "CHKMaintenant"
                CHKHier.Checked = False
                TBDateAct.Text = Now.ToShortDateString
                TBDateAct.Select(0, TBDateAct.Text.Length)
        End Select
        ' Focus moves to the value box, ready for the entry that goes with the date.
        TBValAct.Select()
    End Sub
    ''' <summary>
    ''' Enter saves and moves to the next row, wrapping to the first. Up and Down move with
    ''' wrapping. Delete on an empty box removes the row after confirmation. Enter and Delete need a
    ''' selected row, every key a list with rows. Any other key leaves before the scroll and
    ''' refresh below.
    ''' </summary>
    Private Sub TBValAct_KeyUp(sender As Object, e As KeyEventArgs) Handles TBValAct.KeyUp
        If DGVLista.Rows.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Enter And IndexActuel >= 0 Then
            Dim NewValue As Single = PointVirgule(TBValAct.Text)
            Dim OldValue As Single = PointVirgule(Lista.Rows(IndexActuel).Item("ValAct"))
            ' The 10% check runs only when both values are positive and a date is set, so the
            ' division is never by zero. From 20 to 23 is 15%, which asks for confirmation;
            ' answering No clears the box and stays on the row.
            If NewValue > 0 And OldValue > 0 And TBDateAct.Text <> String.Empty Then
                If Math.Abs(OldValue - NewValue) / OldValue * 100 > 10 Then
                    If MessageBox.Show("L'écart entre la valeur encodée" & vbCr &
                    "la valeur précédente est excessif." & vbCr &
                    "Conserver la valeur encodée ?", "Attention", MessageBoxButtons.YesNo) <> DialogResult.Yes Then
                        TBValAct.Clear()
                        Exit Sub
                    End If
                End If
            End If
            ' This is called before IndexActuel changes, so it acts on the row just entered.
            BMaJValAct_Click(Me, Nothing)
            If IndexActuel < DGVLista.Rows.Count - 1 Then
                IndexActuel += 1
            Else
                IndexActuel = 0
            End If
        ElseIf e.KeyCode = Keys.Up Then
            ' With no selection (IndexActuel = -1), Up goes to the last row and Down goes to row
            ' 0.
            If IndexActuel > 0 Then
                IndexActuel -= 1
            Else
                IndexActuel = DGVLista.Rows.Count - 1
            End If
        ElseIf e.KeyCode = Keys.Down Then
            If IndexActuel < DGVLista.Rows.Count - 1 Then
                IndexActuel += 1
            Else
                IndexActuel = 0
            End If
        ElseIf e.KeyCode = Keys.Delete And TBValAct.Text = String.Empty And IndexActuel >= 0 Then
            If MessageBox.Show("Supprimer " & Lista.Rows(IndexActuel).Item("Titre") & " ? ", "Attention", MessageBoxButtons.YesNo) = DialogResult.No Then
                Exit Sub
            End If
            ' The row is deleted from Lista: under Mono DGVLista.Rows.RemoveAt left it there. The grid
            ' still raises RowsRemoved, which clears the selection once loading is complete. The early exit skips the scroll and refresh for the removed index.
            Lista.Rows(IndexActuel).Delete()
            Lista.AcceptChanges()
            ' Mono rebuilds every grid row on AcceptChanges, losing colours and selection: redo both.
            BClearDGVSelection_Click(Me, Nothing)
            ExisteModif = True
            Exit Sub
        Else
            Exit Sub
        End If
        Dim NbLignesVisibles As Integer
        Try
            ' The Double result is rounded on assignment. A height of 300 with rows of 22 gives
            ' 13.6 - 2, which rounds to 12; index 20 then scrolls so that row 8 is at the top.
            NbLignesVisibles = DGVLista.Height / (DGVLista.RowTemplate.Height) - 2
            If IndexActuel > NbLignesVisibles Then
                DGVLista.FirstDisplayedScrollingRowIndex = IndexActuel - NbLignesVisibles
            Else
                DGVLista.FirstDisplayedScrollingRowIndex = 0
            End If
        Catch ex As Exception    ''déjà afficher
        End Try
        ' Runs after the scroll attempt even if scrolling threw.
        DGVLista.Rows(IndexActuel).Selected = True
        AfficheData()
        TBValAct.Clear()
    End Sub
    Private Sub TBDateAct_Click(sender As Object, e As EventArgs) Handles TBDateAct.Click
        TBDateAct.SelectAll()
    End Sub
    ''' <summary>
    ''' Removals during loading are ignored, so the selection is cleared only once ChargementComplet
    ''' is set.
    ''' </summary>
    Private Sub DGVLista_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DGVLista.RowsRemoved
        If ChargementComplet Then
            BClearDGVSelection_Click(Me, Nothing)
        End If
    End Sub
    Private Sub DGVLista_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGVLista.ColumnHeaderMouseClick
        ' Only columns 0 to 4 sort. Sens is Static, so each column's direction persists between
        ' clicks: it starts ascending and flips after every sort.
        If e.ColumnIndex > 4 Then Exit Sub
        Static Sens() As Boolean = {True, True, True, True, True}
        ' Only deleted rows are checked, because reading Item on a deleted DataRow throws and the
        ' sort reads every row. Cancel aborts the sort; No commits the deletions through
        ' AcceptChanges.
        If Lista IsNot Nothing AndAlso Lista.GetChanges(DataRowState.Deleted) IsNot Nothing Then
            Dim Rep As DialogResult = MessageBox.Show("Les modifcations non sauvées" & vbCr & "seront perdues." & vbCr & "Enregistrer maintenant ?", "Attention", MessageBoxButtons.YesNoCancel)
            If Rep = DialogResult.Cancel Then
                Exit Sub
            ElseIf Rep = DialogResult.Yes Then
                BRegistrarDatos_Click(Me, Nothing)
            ElseIf Rep = DialogResult.No Then
                Lista.AcceptChanges()
            End If
        End If

        ' The grid is unbound while the sort rewrites cells, then rebound. AcceptChanges marks the
        ' swapped values as unchanged, so sorting alone leaves nothing pending.
        DGVLista.DataSource = Nothing
        TriAlphaNumSurColonne(e.ColumnIndex, Sens(e.ColumnIndex))
        Lista.AcceptChanges()
        DGVLista.DataSource = Lista
        AligneTousLesDGVEtTextBox()
        Sens(e.ColumnIndex) = Not Sens(e.ColumnIndex)
    End Sub
    ''' <summary>
    ''' A bubble sort that swaps every column value between neighbouring rows instead of moving
    ''' rows. Passes repeat until one makes no swap, and equal values are never swapped, so it ends.
    ''' Ascending 3,1,2 becomes 1,3,2, then 1,2,3; the next pass finds nothing to swap and stops.
    ''' With zero or one row it stops after one empty pass.
    ''' </summary>
    Private Sub TriAlphaNumSurColonne(C As Integer, Sens As Boolean) ''Si sens = True = croissant
        Dim Inversion As Boolean = True
        Dim RowTemp As String
        While Inversion
            Inversion = False
            For I As Integer = 0 To Lista.Rows.Count - 2
                If (Sens AndAlso Lista.Rows(I).Item(C) > Lista.Rows(I + 1).Item(C)) _
                    OrElse (Not Sens AndAlso Lista.Rows(I).Item(C) < Lista.Rows(I + 1).Item(C)) Then  ''inverser les rangs
                    For J As Integer = 0 To Lista.Columns.Count - 1
                        ' Each value goes through a String variable, so it is turned into text and
                        ' converted back to the column's type.
                        RowTemp = Lista.Rows(I).Item(J)
                        Lista.Rows(I).Item(J) = Lista.Rows(I + 1).Item(J)
                        Lista.Rows(I + 1).Item(J) = RowTemp
                    Next
                    Inversion = True
                End If
            Next
        End While
    End Sub
    ''' <summary>
    ''' Each flip raises CheckedChanged. The second run applies the mode the user chose, and the box
    ''' ends as it was.
    ''' </summary>
    Private Sub ReColor()
        CHKColor.Checked = Not CHKColor.Checked
        CHKColor.Checked = Not CHKColor.Checked
    End Sub
    Private Sub CHKColor_CheckedChanged(sender As Object, e As EventArgs) Handles CHKColor.CheckedChanged
        Dim cellStyle As DataGridViewCellStyle
        If CHKColor.Checked Then
            For I As Integer = 0 To DGVLista.Rows.Count - 1
                ' Under Mono the rows can share one style once RowTemplate was read: each gets its own.
                cellStyle = New DataGridViewCellStyle(DGVLista.Rows(I).DefaultCellStyle)
                DGVLista.Rows(I).DefaultCellStyle = cellStyle
                ' Column 4 holds the same status codes as "Etat" but uses its own colours. A value
                ' outside -3 to 3 keeps the colours copied from the row's previous style.
                Select Case DGVLista.Item(4, I).Value
                    Case -3 'Acheter
                        cellStyle.BackColor = Me.BackColor
                        cellStyle.ForeColor = Color.Red
                    Case -2 'Acheter
                        cellStyle.BackColor = Me.BackColor
                        cellStyle.ForeColor = Color.Green
                    Case -1
                        cellStyle.BackColor = Me.BackColor
                        cellStyle.ForeColor = Me.ForeColor
                    Case 0
                        cellStyle.BackColor = Color.White
                        cellStyle.ForeColor = Color.Black
                    Case 1
                        cellStyle.BackColor = Color.LightBlue
                        cellStyle.ForeColor = Color.Green
                    Case 2
                        cellStyle.BackColor = Color.LightBlue
                        cellStyle.ForeColor = Color.Blue
                    Case 3
                        cellStyle.BackColor = Color.LightBlue
                        cellStyle.ForeColor = Color.Red
                End Select
            Next
        Else
            For I As Integer = 0 To DGVLista.Rows.Count - 1
                ' Here the existing style objects are changed in place; no new style is made.
                DGVLista.Rows(I).DefaultCellStyle.BackColor = Color.White   '' Default
                DGVLista.Rows(I).DefaultCellStyle.ForeColor = Color.Black   ''Default
            Next
        End If
        ' Mono repaints the new colours only when told to.
        DGVLista.Invalidate()
    End Sub
    Private Sub LBourse_Click(sender As Object, e As EventArgs) Handles LBourse.Click
        ' Preselects the entry matching the text box, or the first entry when none matches. An
        ' empty list keeps -1.
        Dim i As Integer = CBBourse.FindStringExact(TBBourse.Text)
        If i < 0 And CBBourse.Items.Count > 0 Then
            i = 0
        End If
        CBBourse.SelectedIndex = i

        ' The list is shown after the index is set, because setting it can raise
        ' SelectedIndexChanged, which hides the list.
        CBBourse.Visible = True
    End Sub
    Private Sub LDevise_Click(sender As Object, e As EventArgs) Handles LDevise.Click
        Dim i As Integer = CBDevise.FindStringExact(TBDevise.Text)
        If i < 0 And CBDevise.Items.Count > 0 Then
            i = 0
        End If
        CBDevise.SelectedIndex = i

        CBDevise.Visible = True
    End Sub
    Private Sub CBBourse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBBourse.SelectedIndexChanged
        ' Copying the text and hiding the list is all a pick does; the CBDevise handler works the
        ' same way.
        TBBourse.Text = CBBourse.Text
        CBBourse.Visible = False
    End Sub
    Private Sub CBDevise_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBDevise.SelectedIndexChanged
        TBDevise.Text = CBDevise.Text
        CBDevise.Visible = False
    End Sub
    Private Sub BRecalcule_Click(sender As Object, e As EventArgs) Handles BRecalcule.Click
        ' An empty quantity is passed as 0 instead of the empty text; the Enter key in TBQte does
        ' the same.
        If TBQte.Text = String.Empty Then
            AfficheEstimation(0)
        Else
            AfficheEstimation(TBQte.Text)
        End If
    End Sub
    Private Sub TBQte_KeyUp(sender As Object, e As KeyEventArgs) Handles TBQte.KeyUp
        If e.KeyCode = Keys.Enter Then
            If TBQte.Text = String.Empty Then
                AfficheEstimation(0)
            Else
                AfficheEstimation(TBQte.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Focus never stays on the previous value; it goes straight to the entry box.
    ''' </summary>
    Private Sub TBValPrec_GotFocus(sender As Object, e As EventArgs) Handles TBValPrec.GotFocus
        TBValAct.Select()
    End Sub
    Private Sub TBDevise_DoubleClick(sender As Object, e As EventArgs) Handles TBDevise.DoubleClick
        LDevise_Click(Me, Nothing)
    End Sub
    Private Sub TBBourse_DoubleClick(sender As Object, e As EventArgs) Handles TBBourse.DoubleClick
        LBourse_Click(Me, Nothing)
    End Sub
    Private Sub TBDateAch_DoubleClick(sender As Object, e As EventArgs) Handles TBDateAch.DoubleClick
        TBDateAch.Text = Now.ToShortDateString
        ' The date is selected so that typing replaces it. The LDateAch and LDateAct labels reuse
        ' these double-click handlers.
        TBDateAch.Select(0, TBDateAch.Text.Length)
    End Sub
    Private Sub LDateAch_Click(sender As Object, e As EventArgs) Handles LDateAch.Click
        TBDateAch_DoubleClick(Me, Nothing)
    End Sub
    Private Sub LDateAct_Click(sender As Object, e As EventArgs) Handles LDateAct.Click
        TBDateAct_DoubleClick(Me, Nothing)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, and the base Dispose runs in Finally
        ' even if that throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
