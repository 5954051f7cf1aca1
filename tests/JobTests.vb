''' <summary>One test for each job of the program, driven through FBase as a user does.</summary>
Public Class JobTests
    ''' <summary>
    ''' Used for every raised event that carries no data, such as the label clicks, the click on
    ''' CHKHier and the double-click on TBDevise.
    ''' </summary>
    Private ReadOnly NoArgs As EventArgs = EventArgs.Empty

    <Fact>
    Sub LoadList_DialogSetsPath_ChargerReadsItAndParametersAgain()
        Using F = Open()
            File.WriteAllLines(Data("Autre.csv"), {Header, Rows(1)})
            File.AppendAllText(Data("ParamDev.csv"), "CHF;0,9" & vbLf)
            ' The harness types this queued path into the file dialog that the label click opens
            ' and presses its accept button, so TBFichDatos ends with the new name.
            Answers.Enqueue(Data("Autre.csv"))
            Raise(F.LNombreFichDatos, "OnClick", NoArgs)
            Assert.EndsWith("Autre.csv", F.TBFichDatos.Text)
            F.BCargarDatos.PerformClick()
            ' Autre.csv holds only Beta, so a single row shows Charger read the chosen file and
            ' not Liste.csv; CHF at row 2, after EUR and USD, shows the parameter files were read
            ' again as well.
            Assert.Equal(1, F.DGVLista.Rows.Count)
            Assert.Equal("Beta", Cell(F, 0, "Titre"))
            Assert.Equal("CHF", F.DGVDev.Rows(2).Cells(0).Value)
        End Using
    End Sub

    <Fact>
    Sub UpdateTitle_RowTakesFields_LimitByState_BuyLevels()
        Using F = Open()
            ' Beta (1) from ValAch, Gamma (2) from VMax 130, Epsilon (3) keeps its limit.
            For Each Expected In {(1, "80,00"), (2, "104,00"), (4, "77,00")}
                ' Item1 is the grid row (1 Beta, 2 Gamma, 4 Epsilon) and Item2 the expected
                ' LimiteInf: K_Inf typed as 20 is stored as -20, so Beta gets 100 × 0.8 = 80 and
                ' Gamma 130 × 0.8 = 104.
                Pick(F, Expected.Item1)
                F.TBSigle.Text = "NEW" : F.TBK_Inf.Text = "20" : F.TBMin1An.Text = "80" : F.TBMax1An.Text = "120"
                F.BMaJTitre.PerformClick()
                Assert.Equal("NEW", Cell(F, Expected.Item1, "Sigle"))
                Assert.Equal("-20", Cell(F, Expected.Item1, "K_Inf"))
                Assert.Equal(Expected.Item2, Cell(F, Expected.Item1, "LimiteInf"))
                ' Min1An 80 and Max1An 120 give the normal buy level 88 on every row, whatever its
                ' state.
                Assert.Equal("88,00", Cell(F, Expected.Item1, "PrvAchN"))
            Next
            ' With no row selected there is no title to update.
            F.BClearDGVSelection.PerformClick()
            F.TBNom.Text = "Zeta" : F.TBBourse.Text = "Euronext" : F.TBDevise.Text = "EUR" : F.TBValAch.Text = "50" : F.TBK_Inf.Text = "10" : F.TBK_Sup.Text = "20"
            F.BMaJTitre.PerformClick()
            ' Row 0 still reads Alpha, so the update changed no row while nothing was selected.
            Assert.Equal("Alpha", Cell(F, 0, "Titre"))
        End Using
    End Sub

    <Fact>
    Sub Select_ShowsFieldsStatePreviousPriceGainAndDefaultLotEstimate()
        Using F = Open()
            ' Beta is in state 1 with ValAct 105 against ValAch 100, hence the 5,0% gain and the
            ' proposed sale; its lot defaults to 10 shares.
            Pick(F, 1)
            Assert.Equal("Beta", F.TBNom.Text)
            Assert.Equal("1", F.TBIndex.Text)
            Assert.Equal("Attendre", F.LEtat.Text)
            Assert.Equal("105,000", F.TBValPrec.Text)
            Assert.Equal("5,0%", F.TBenef.Text)
            Assert.Equal("VENDRE", F.LEvaluation.Text)
            Assert.Equal("10", F.TBQte.Text)
            Assert.Equal("1039,88", F.TBNet.Text)
        End Using
    End Sub

    <Fact>
    Sub EnterPrice_YesterdayThenMaJ_MovesStateLimitAndGain()
        Using F = Open()
            Pick(F, 3)
            ' CHKHier dates the price from yesterday, as DateAct confirms below.
            Raise(F.CHKHier, "OnClick", NoArgs)
            F.TBValAct.Text = "125"
            ' Delta at 125 goes from state 0 to 2; with K_Inf -10 the limit becomes 125 × 0.9 =
            ' 112,50, VMax follows the price and B_Act is 25,0% over ValAch 100.
            F.BMaJValAct.PerformClick()
            Assert.Equal("2", Cell(F, 3, "Etat"))
            Assert.Equal("112,50", Cell(F, 3, "LimiteInf"))
            Assert.Equal("125,000", Cell(F, 3, "VMax"))
            Assert.Equal("25,0%", Cell(F, 3, "B_Act"))
            Assert.Equal(Today.AddDays(-1).ToString("dd/MM/yyyy"), Cell(F, 3, "DateAct"))
        End Using
    End Sub

    <Fact>
    Sub MoveInList_UpAndDownWrap()
        Using F = Open()
            Pick(F, 0)
            ' Key sends the keys to TBValAct: Up from the first row wraps to the last of the five,
            ' and Down from there wraps back to row 0.
            Key(F, Keys.Up)
            Assert.Equal("4", F.TBIndex.Text)
            Assert.Equal("Epsilon", F.TBNom.Text)
            Key(F, Keys.Down)
            Assert.Equal("0", F.TBIndex.Text)
        End Using
    End Sub

    <Fact>
    Sub SetState_ZeroAnsweredYes_ResetsVMinAndVMax()
        Using F = Open()
            Pick(F, 1)
            F.TBEtat.Text = "0"
            ' State 0 asks for confirmation; with Yes, Beta's VMin 95 and VMax 110 are both reset
            ' to 100,000, its ValAch.
            Answers.Enqueue(DialogResult.Yes)
            F.BMaJEtat.PerformClick()
            Assert.Equal("0", Cell(F, 1, "Etat"))
            Assert.Equal("100,000", Cell(F, 1, "VMin"))
            Assert.Equal("100,000", Cell(F, 1, "VMax"))
        End Using
    End Sub

    <Fact>
    Sub BuyForecast_WithinCap_ThenCappedFromSwappedBounds()
        Using F = Open()
            Pick(F, 3)
            F.TBMin1An.Text = "80" : F.TBMax1An.Text = "120"
            ' Bounds 80 and 120 give 88, which TBPrevAchX shows unchanged and in gray.
            F.BMaJPrevAchat.PerformClick()
            Assert.Equal("88,00", Cell(F, 3, "PrvAchN"))
            Assert.Equal("88,00", F.TBPrevAchX.Text)
            Assert.Equal(Color.Gray, F.TBPrevAchX.ForeColor)
            ' A Min1An above Max1An is taken with the two swapped, so Min1An is stored as 50; the
            ' result is then capped at 60, PrvAchX becomes 66 and shows in red.
            F.TBMin1An.Text = "150" : F.TBMax1An.Text = "50"
            F.BMaJPrevAchat.PerformClick()
            Assert.Equal("60,00", Cell(F, 3, "PrvAchN"))
            Assert.Equal("50,00", Cell(F, 3, "Min1An"))
            Assert.Equal("66,00", Cell(F, 3, "PrvAchX"))
            Assert.Equal(Color.Red, F.TBPrevAchX.ForeColor)
        End Using
    End Sub

    <Fact>
    Sub Estimate_Buy_FixedFeeTiers_EnterInQte_Recalculer_Courtier()
        Using F = Open()
            ' Alpha in state -1 is a buy; its lot of 10 at 100 totals 1000, inside the 2500 tier,
            ' so the fixed fee is 7,50.
            Pick(F, 0)
            Assert.Equal("ACHETER", F.LEvaluation.Text)
            Assert.Equal("7,50", F.TBTotalFrFixDev.Text)
            Assert.Equal("1010,00", F.TBNet.Text)
            ' Enter in TBQte recomputes: 30 × 100 = 3000 falls in the 5000 tier, whose fee is
            ' 9,50.
            F.TBQte.Text = "30"
            Raise(F.TBQte, "OnKeyUp", New KeyEventArgs(Keys.Enter))
            Assert.Equal("9,50", F.TBTotalFrFixDev.Text)
            Assert.Equal("3017,00", F.TBNet.Text)
            F.TBQte.Text = "300"
            ' At 300 shares the 30000 total falls in the 50000 tier (14,50); the second broker
            ' charges 300,00, and 30000 + 300 + 14,50 gives the net 30314,50.
            F.CBCourtier.SelectedIndex = 1
            F.BRecalcule.PerformClick()
            Assert.Equal("14,50", F.TBTotalFrFixDev.Text)
            Assert.Equal("300,00", F.TBCourtageTitreEuro.Text)
            Assert.Equal("30314,50", F.TBNet.Text)
        End Using
    End Sub

    <Fact>
    Sub Sort_FirstClickAscending_NextDescending()
        Using F = Open()
            ' Column 0 with row -1 is a click on the Titre header.
            Dim Header = New DataGridViewCellMouseEventArgs(0, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
            Raise(F.DGVLista, "OnColumnHeaderMouseClick", Header)
            Assert.Equal({"Alpha", "Beta", "Delta", "Epsilon", "Gamma"}, Enumerable.Range(0, 5).Select(Function(I) Cell(F, I, "Titre")))
            ' Delta, third by name, still shows state 0, so whole rows move with the sort.
            Assert.Equal("0", Cell(F, 2, "Etat"))
            Raise(F.DGVLista, "OnColumnHeaderMouseClick", Header)
            Assert.Equal("Gamma", Cell(F, 0, "Titre"))
            Assert.Equal("Alpha", Cell(F, 4, "Titre"))
        End Using
    End Sub

    <Fact>
    Sub PickCurrencyOrExchange_ListOpensOnValue_ChoiceFillsBox()
        Using F = Open()
            Pick(F, 4)
            ' The list opens on the value already in the box, USD for Epsilon; choosing an entry
            ' writes it into the box and hides the list.
            Raise(F.TBDevise, "OnDoubleClick", NoArgs)
            Assert.True(F.CBDevise.Visible)
            Assert.Equal("USD", F.CBDevise.Text)
            F.CBDevise.SelectedIndex = 0
            Assert.Equal("EUR", F.TBDevise.Text)
            Assert.False(F.CBDevise.Visible)
            Raise(F.LBourse, "OnClick", NoArgs)
            Assert.True(F.CBBourse.Visible)
            Assert.Equal("Euronext", F.CBBourse.Text)
        End Using
    End Sub

    <Fact>
    Sub EditParameters_CellAndNewRow_AreSaved()
        Using F = Open()
            F.DGVFrFix.Rows(0).Cells(2).Value = "8"
            ' Press makes the new row current, then Type fills Devise and Cours: Tab moves between
            ' the cells and Enter commits the row, as a user does.
            Press(F.DGVDev, 0, F.DGVDev.NewRowIndex)
            Type(F.DGVDev, "GBP", Keys.Tab)
            Type(F.DGVDev, "1,2", Keys.Enter)
            F.BRegistrarDatos.PerformClick()
            ' Saving writes the edited fee cell, keeps the empty Note as a trailing separator, and
            ' appends the new currency after the rows the harness set.
            Assert.Equal("Euronext;EUR;8;9,5;14,5;", File.ReadAllLines(Data("ParamFrFix.csv"))(1))
            Assert.Equal({"Devise;Cours", "EUR;1", "USD;1,1", "GBP;1,2"}, File.ReadAllLines(Data("ParamDev.csv")))
        End Using
    End Sub

    <Fact>
    Sub EditParameters_NewRowLineThenCharger_GridShowsEveryRow()
        Using F = Open()
            F.DGVDev.CurrentCell = F.DGVDev.Rows(1).Cells(1)
            ' The current cell is left on the grid's new row before Charger, which must still list
            ' EUR and USD and nothing else ahead of that row.
            F.DGVDev.CurrentCell = F.DGVDev.Rows(F.DGVDev.NewRowIndex).Cells(0)
            F.BCargarDatos.PerformClick()
            Assert.Equal({"EUR", "USD"}, Enumerable.Range(0, F.DGVDev.NewRowIndex).Select(Function(I) F.DGVDev.Rows(I).Cells(0).Value))
        End Using
    End Sub

    <Fact>
    Sub EditParameters_RowDeletedInGridThenSauver_IsGoneFromItsFile()
        Using F = Open()
            File.AppendAllText(Data("ParamDev.csv"), "GBP;0,85" & vbLf)
            F.BCargarDatos.PerformClick()
            ' GBP, appended and reloaded, sits at row 2; Delete removes it from the grid and
            ' Sauver from the file.
            Press(F.DGVDev, 0, 2)
            Raise(F.DGVDev, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            F.BRegistrarDatos.PerformClick()
            Assert.Equal({"Devise;Cours", "EUR;1", "USD;1,1"}, File.ReadAllLines(Data("ParamDev.csv")))
        End Using
    End Sub

    <Fact>
    Sub Save_WritesListAndParametersBackHeaderFirst()
        Using F = Open()
            Pick(F, 3)
            F.TBDateAct.Text = "01/02/2026" : F.TBValAct.Text = "105"
            F.BMaJValAct.PerformClick()
            F.BRegistrarDatos.PerformClick()
            Dim Saved = File.ReadAllLines(Data("Liste.csv"))
            Assert.Equal(Header, Saved(0))
            Assert.StartsWith("Delta;DEL;Euronext;D1;1;100,000;01/01/2026;100,000;105,000;-10;20;01/02/2026;105,000;", Saved(4))
            Assert.Equal({"Bourses;DevFraisFix;2500;5000;50000;Note", "Courtier;%_Courtage;%_Change", "Devise;Cours"},
                         {"ParamFrFix.csv", "ParamFrVar.csv", "ParamDev.csv"}.Select(Function(N) File.ReadAllLines(Data(N))(0)))
        End Using
    End Sub

    <Fact>
    Sub Deselect_ClearsFieldsEstimateAndSelection()
        Using F = Open()
            Pick(F, 1)
            ' Picking fills the fields and the row is also selected, so one click must clear both.
            F.DGVLista.Rows(1).Selected = True
            F.BClearDGVSelection.PerformClick()
            Assert.Equal("", F.TBNom.Text)
            Assert.Equal("", F.TBIndex.Text)
            Assert.Equal("", F.TBQte.Text)
            Assert.False(F.LEvaluation.Visible)
            Assert.Equal(0, F.DGVLista.SelectedRows.Count)
        End Using
    End Sub

    <Fact>
    Sub Quit_WithChangesAnsweredCancel_KeepsFormAndData()
        Using F = Open()
            Pick(F, 3)
            F.TBDateAct.Text = "01/02/2026" : F.TBValAct.Text = "105"
            F.BMaJValAct.PerformClick()
            ' The only message is the question about unsaved changes; Cancel keeps the form open
            ' and the new price in the grid.
            Answers.Enqueue(DialogResult.Cancel)
            F.BFin.PerformClick()
            Assert.Equal(1, Shown)
            Assert.False(F.IsDisposed)
            Assert.Equal("105,000", Cell(F, 3, "ValAct"))
        End Using
    End Sub

    <Fact>
    Sub Quit_WithAPriceOnTheFirstRowOnly_Asks()
        Using F = Open()
            ' Under Mono a click on row 0, current since the grid was bound, opens an edit on it.
            Press(F.DGVLista, 0, 0)
            ' Row 0 is current from the start, so this checks that a change made on it still
            ' counts as unsaved.
            Pick(F, 0)
            F.TBDateAct.Text = "01/02/2026" : F.TBValAct.Text = "105"
            F.BMaJValAct.PerformClick()
            Answers.Enqueue(DialogResult.Cancel)
            F.BFin.PerformClick()
            Assert.Equal(1, Shown)
            Assert.False(F.IsDisposed)
        End Using
    End Sub
End Class
