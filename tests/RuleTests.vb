''' <summary>The rules and error paths that the jobs rest on.</summary>
Public Class RuleTests
    ' Alpha (-1): buy levels 60 and 66 (66.66 with its 1%); Delta (0), Beta (1), Gamma (2, high 130)
    ' and Epsilon (3) hold ValAch 100 with K_Inf -10 and K_Sup 20.
    <Theory>
    <InlineData(0, "60", "-3", "90,00", "60,000;100,000")>
    <InlineData(0, "66,5", "-2", "90,00", "66,500;100,000")>
    <InlineData(0, "70", "-1", "90,00", "70,000;100,000")>
    <InlineData(3, "85", "3", "90,00", "85,000;100,000")>
    <InlineData(3, "110", "1", "90,00", "100,000;110,000")>
    <InlineData(1, "80", "3", "90,00", "80,000;110,000")>
    <InlineData(1, "125", "2", "112,50", "95,000;125,000")>
    <InlineData(1, "100", "1", "90,00", "95,000;110,000")>
    <InlineData(2, "140", "2", "126,00", "100,000;140,000")>
    <InlineData(2, "120", "2", "117,00", "100,000;130,000")>
    <InlineData(2, "110", "3", "117,00", "100,000;130,000")>
    <InlineData(4, "90", "-1", "77,00", "80,000;100,000")>
    Sub PriceUpdate_StateRules(Row As Integer, Price As String, Etat As String, Limite As String, VMinVMax As String)
        ' Each case picks a row, enters a price on a fixed date and checks the new state,
        ' LimiteInf and VMin;VMax. Delta (row 3) at 85 falls under its limit 90 into state 3, and
        ' at 110 moves to state 1 with the limit still 90. Beta at 125 reaches state 2 and its
        ' limit rises to 125 × 0.9 = 112,50, but Gamma at 120 keeps 117 rather than dropping to
        ' 108.
        Using F = Open()
            Pick(F, Row)
            F.TBDateAct.Text = "01/02/2026" : F.TBValAct.Text = Price
            F.BMaJValAct.PerformClick()
            ' Alpha's state follows how close the price is to its buy levels: 60 gives -3, 66,5
            ' gives -2 and 70 gives -1, and each of these prices becomes its VMin.
            Assert.Equal(Etat, Cell(F, Row, "Etat"))
            Assert.Equal(Limite, Cell(F, Row, "LimiteInf"))
            Assert.Equal(VMinVMax, Cell(F, Row, "VMin") & ";" & Cell(F, Row, "VMax"))
        End Using
    End Sub

    <Fact>
    Sub PriceBox_ChangeOver10PercentAnsweredNo_IsDropped()
        Using F = Open()
            Pick(F, 3)
            F.TBDateAct.Text = "01/02/2026" : F.TBValAct.Text = "120"
            ' Delta moving from 100 to 120 is a change over 10%, so the box asks first; No drops
            ' the price, clears the box and stays on row 3.
            Answers.Enqueue(DialogResult.No)
            Key(F, Keys.Enter)
            Assert.Equal(1, Shown)
            Assert.Equal("", F.TBValAct.Text)
            Assert.Equal("100,000", Cell(F, 3, "ValAct"))
            Assert.Equal("3", F.TBIndex.Text)
        End Using
    End Sub

    <Fact>
    Sub PriceBox_Enter_SavesThePriceAndWrapsToTheFirstRow()
        Using F = Open()
            Pick(F, 4)
            F.TBDateAct.Text = "01/02/2026" : F.TBValAct.Text = "90"
            ' Epsilon going from 85 to 90 stays under 10%, so nothing is asked; Enter saves the
            ' price and moves on, wrapping from the last row to the first.
            Key(F, Keys.Enter)
            Assert.Equal(0, Shown)
            Assert.Equal("90,000", Cell(F, 4, "ValAct"))
            Assert.Equal("0", F.TBIndex.Text)
            Assert.Equal("Alpha", F.TBNom.Text)
        End Using
    End Sub

    <Fact>
    Sub PriceBox_StoredValuesWithAPoint_AreReadAsDecimals()
        Using F = Open()
            ' Delta's row with every comma turned into a point; a lot of 10 and no question at 105
            ' show the stored values were read as decimals.
            File.WriteAllLines(Data("Liste.csv"), {Header, Rows(3).Replace(",", ".")})
            F.BCargarDatos.PerformClick()
            Pick(F, 0)
            Assert.Equal("10", F.TBQte.Text)
            F.TBDateAct.Text = "01/02/2026" : F.TBValAct.Text = "105"
            Key(F, Keys.Enter)
            Assert.Equal(0, Shown)
            Assert.Equal("105,000", Cell(F, 0, "ValAct"))
        End Using
    End Sub

    <Fact>
    Sub PriceBox_KeysWithNoTitleSelectedOrNoRows_DoNothing()
        Using F = Open()
            F.TBValAct.Text = "100"
            ' With no title picked, Enter and Delete in the price box add, remove and select
            ' nothing; after a list with only its header is loaded, Down also does nothing, and no
            ' message is ever shown.
            Key(F, Keys.Enter)
            F.TBValAct.Text = ""
            Key(F, Keys.Delete)
            Assert.Equal(5, F.DGVLista.Rows.Count)
            Assert.Equal("", F.TBIndex.Text)
            File.WriteAllLines(Data("Liste.csv"), {Header})
            F.BCargarDatos.PerformClick()
            Key(F, Keys.Down)
            Assert.Equal(0, Shown)
        End Using
    End Sub

    <Fact>
    Sub SetState_TextThatIsNotANumber_WarnsAndLeavesTheState()
        Using F = Open()
            Pick(F, 1)
            F.TBEtat.Text = "deux"
            ' The text is refused with one warning, and TBEtat is set back to the row's state.
            F.BMaJEtat.PerformClick()
            Assert.Equal(1, Shown)
            Assert.Equal("1", Cell(F, 1, "Etat"))
            Assert.Equal("1", F.TBEtat.Text)
        End Using
    End Sub

    <Fact>
    Sub Ajouter_EmptyRequiredField_AddsNothing()
        Using F = Open()
            F.TBNom.Text = "Zeta" : F.TBBourse.Text = "Euronext" : F.TBDevise.Text = "EUR" : F.TBValAch.Text = "50" : F.TBK_Inf.Text = "10"
            ' Compared with the complete entries in the other Ajouter tests, only K_Sup is empty;
            ' nothing is added and no message is shown.
            F.BAjout.PerformClick()
            Assert.Equal(5, F.DGVLista.Rows.Count)
            Assert.Equal(0, Shown)
        End Using
    End Sub

    ' An unknown currency or exchange is asked about: No adds nothing; Yes adds it at -1 and then
    ' the title, whose estimate is refused with a second message.
    <Theory>
    <InlineData("GBP", "Euronext", "GBP -1")>
    <InlineData("EUR", "NYSE", "NYSE EUR -1 -1 -1 ???")>
    Sub Ajouter_UnknownCurrencyOrExchange_NoAddsNothing_YesAddsItAtMinusOne(Devise As String, Bourse As String, Added As String)
        Using F = Open()
            Dim Parameters = If(Devise = "GBP", F.DGVDev, F.DGVFrFix)
            For Each Answer In {DialogResult.No, DialogResult.Yes}
                F.TBNom.Text = "Zeta" : F.TBBourse.Text = Bourse : F.TBDevise.Text = Devise
                ' TBDateAch is emptied so the new title takes today's date as its DateAch.
                F.TBValAch.Text = "50" : F.TBK_Inf.Text = "10" : F.TBK_Sup.Text = "20" : F.TBDateAch.Text = ""
                Answers.Enqueue(Answer)
                F.BAjout.PerformClick()
                Assert.Equal(If(Answer = DialogResult.Yes, 6, 5), F.DGVLista.Rows.Count)
            Next
            ' There are three messages: the question answered No, the question answered Yes, and
            ' the refusal of the new title's estimate, which also leaves TBNet empty.
            Assert.Equal(3, Shown)
            ' The last row before the grid's new row is the parameter just added: the currency
            ' with rate -1, or the exchange with EUR, -1 for each tier and ??? as its Note.
            Assert.Equal(Added, String.Join(" ", Parameters.Rows(Parameters.NewRowIndex - 1).Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value)))
            ' The new title at row 5 starts in state -1, with K_Inf 10 stored as -10 and limit 50
            ' × 0.9 = 45,00.
            Assert.Equal({"-1", "-10", "45,00", Today.ToString("dd/MM/yyyy")}, {"Etat", "K_Inf", "LimiteInf", "DateAch"}.Select(Function(C) Cell(F, 5, C)))
            Assert.Equal("", F.TBNet.Text)
        End Using
    End Sub

    <Fact>
    Sub Estimate_SellInAnotherCurrency_ChargesExchangeAndShowsTheLoss()
        Using F = Open()
            Pick(F, 4)
            Assert.Equal("VENDRE", F.LEvaluation.Text)
            ' Epsilon's 10 shares at 85 USD come to 850 / 1,1 = 772,73 euros; the net of 759,43
            ' against 923,41 for the purchase gives -163,98, shown in red.
            Assert.Equal("772,73", F.TBTotalTitreEuro.Text)
            Assert.Equal("3,86", F.TBCoutChangeTitre.Text)
            Assert.Equal("759,43", F.TBNet.Text)
            Assert.Equal("923,41", F.TBNetAch.Text)
            Assert.Equal("-163,98", F.TBProfit.Text)
            Assert.Equal(Color.Red, F.TBProfit.ForeColor)
        End Using
    End Sub

    <Fact>
    Sub Estimate_BuyInAnotherCurrency_IsConvertedToEuros_LotBelowHalfAnEuroIsSized()
        Using F = Open()
            Pick(F, 0)
            F.TBDevise.Text = "USD"
            F.BMaJTitre.PerformClick()
            ' Once its currency is USD, Alpha's 10 × 100 becomes 1000 / 1,1 = 909,09 euros.
            Assert.Equal("909,09", F.TBTotalTitreEuro.Text)
            F.TBDateAct.Text = "01/02/2026" : F.TBValAct.Text = "0,4"
            F.BMaJValAct.PerformClick()
            Pick(F, 0)
            ' At 0,4 the lot is raised to 2500 shares, again 1000 USD, so the euro total stays the
            ' same.
            Assert.Equal("2500", F.TBQte.Text)
            Assert.Equal("909,09", F.TBTotalTitreEuro.Text)
        End Using
    End Sub

    <Fact>
    Sub Estimate_TotalBeyondTheLastTier_IsRefused()
        Using F = Open()
            Pick(F, 0)
            F.TBQte.Text = "600"
            F.BRecalcule.PerformClick()
            ' 600 × 100 = 60000 is beyond the 50000 tier, so one message refuses it and the
            ' previous total of 1000,00 stays.
            Assert.Equal(1, Shown)
            Assert.Equal("1000,00", F.TBTotalTitreDev.Text)
        End Using
    End Sub
End Class
