' Handlers and helpers of the main form that add, edit and monitor securities held as rows of the
' Lista table, and estimate the cost or proceeds of buying or selling one. IndexActuel is the
' shared cursor: a grid click or an add sets it, every update handler exits while it is below
' zero, and AfficheData copies the chosen row into the text boxes. Adding or editing a title first
' runs VerifieSiBourseEtDeviseExiste for the currency and then for the exchange, which may append
' placeholder rows to the parameter tables. Entering a current price moves the row through the
' Etat states, negative while waiting to buy and 0 to 3 while held, using the K_Inf and K_Sup
' percentages and the forecasts that BMaJPrevAchat_Click stores. AfficheEstimation turns the row,
' the exchange fees, the currency rates and the broker rates into a quantity, fees and a net
' amount.
Option Explicit On

Partial Public Class FBase

    ''' <summary>
    ''' Returns the form to a state with nothing selected; setting IndexActuel to -1 makes every
    ''' update handler below exit at its guard.
    ''' </summary>
    Private Sub BClearDGVSelection_Click(sender As Object, e As EventArgs) Handles BClearDGVSelection.Click
        DGVFrFix.ClearSelection()
        DGVFrVar.ClearSelection()
        DGVDev.ClearSelection()
        DGVLista.ClearSelection()
        CBBourse.Visible = False
        CBDevise.Visible = False
        LEvaluation.Visible = False
        GRProfit.Visible = False
        VideEstimation()
        IndexActuel = -1
        TBIndex.Clear()
        TBNom.Clear()
        TBDevise.Clear()
        TBSigle.Clear()
        TBBourse.Clear()
        TBCode.Clear()
        TBDateAch.Clear()
        TBValAch.Clear()
        TBK_Inf.Clear()
        TBK_Sup.Clear()
        TBValAct.Clear()
        TBDateAct.Clear()
        TBEtat.Clear()
        TBValPrec.Clear()
        TBLimite.Clear()
        TBMin1An.Clear()
        TBMax1An.Clear()
        TBPrevAchNormal.Clear()
        TBPrevAchX.Clear()
        CHKHier.Checked = False
        CHKMaintenant.Checked = False
        AffichageEtat()
    End Sub
    Private Sub BAjout_Click(sender As Object, e As EventArgs) Handles BAjout.Click
        ' Lista is Nothing when no list file was found at load.
        If Lista Is Nothing Or TBNom.Text = "" Or TBK_Inf.Text = "" Or TBK_Sup.Text = "" Or TBValAch.Text = "" Or TBBourse.Text = "" Or TBDevise.Text = "" Then Exit Sub
        ' An empty purchase date becomes today's date, so the CDate calls below always have text
        ' to convert.
        If TBDateAch.Text = "" Then TBDateAch.Text = Now.ToShortDateString
        'Verifie si la bours et la devise existent
        Dim Nom As String
        Dim LimiteInf As Single
        ' A 0 means the user chose to correct the entry, so nothing is written to Lista.
        If VerifieSiBourseEtDeviseExiste(1) = 0 Then Exit Sub
        If VerifieSiBourseEtDeviseExiste(2) = 0 Then Exit Sub
        Nom = TBNom.Text
        For Index As Integer = 0 To Lista.Rows.Count - 1
            ' Duplicates are matched on the exact Titre text. Yes hands over to the update
            ' handler on the title found; No returns focus to the name.
            If Lista.Rows(Index)("Titre") = Nom Then
                If MessageBox.Show("Le titre " & Nom & " existe déjà." & vbCr &
                                "Faire sa mise à jour <Oui> ? " & vbCr &
                                "ou corriger l'encodage <Non> ? ", "Attention",
                                MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    IndexActuel = Index
                    BMaJTitre_Click(Me, Nothing)
                    Exit Sub
                Else
                    TBNom.Select()
                    Exit Sub
                End If
            End If
        Next
        'Verifie que la valeur de Kinf soit négative
        TBK_Inf.Text = IIf(CDbl(TBK_Inf.Text) < 0, TBK_Inf.Text, -1 * CDbl(TBK_Inf.Text))
        ' K_Inf was just forced negative (an entry of 10 becomes -10), so the limit lies below the
        ' purchase price: 50 * (1 + -10 / 100) = 45.
        LimiteInf = Me.PointVirgule(TBValAch.Text) * (1 + Me.PointVirgule(TBK_Inf.Text) / 100)
        ' The values are positional and must follow Lista's column order. The row starts with -1
        ' in its fifth position, the purchase price and date are repeated in several columns, and
        ' the zero entries hold figures that later updates fill.
        Lista.Rows.Add(New Object() {TBNom.Text, TBSigle.Text, TBBourse.Text, TBCode.Text,
                                        "-1", String.Format("{0:0.000}", PointVirgule(TBValAch.Text)),
                                        CDate(TBDateAch.Text).ToString("dd/MM/yyyy"), String.Format("{0:0.000}", PointVirgule(TBValAch.Text)),
                                        String.Format("{0:0.000}", PointVirgule(TBValAch.Text)), TBK_Inf.Text, TBK_Sup.Text,
                                        CDate(TBDateAch.Text).ToString("dd/MM/yyyy"), String.Format("{0:0.000}", PointVirgule(TBValAch.Text)),
                                        String.Format("{0:0.00}", LimiteInf), String.Format("{0:0.0%}", 0), String.Format("{0:0.00}", 0),
                                        String.Format("{0:0.00}", 0), String.Format("{0:0.00}", 0), String.Format("{0:0.00}", 0), TBDevise.Text})
        ' IndexActuel is used both as a grid row and as a Lista row index, so this relies on the
        ' grid listing Lista's rows in the same order with the new one last.
        IndexActuel = DGVLista.Rows.Count - 1
        DGVLista.Rows(IndexActuel).Selected = True
        Call AfficheData()
        TBValAct.Clear()
        TBValAct.Select()
    End Sub
    Private Sub BMaJTitre_Click(sender As Object, e As EventArgs) Handles BMaJTitre.Click
        ' TBK_Inf must hold a number, since CDbl on the next line raises an exception on any other
        ' text.
        If IndexActuel < 0 Or TBNom.Text = "" Or TBK_Inf.Text = "" Or TBK_Sup.Text = "" Or TBValAch.Text = "" Or TBBourse.Text = "" Or TBDevise.Text = "" Then Exit Sub
        'Verifie que la valeur de Kinf soit négative
        TBK_Inf.Text = IIf(CDbl(TBK_Inf.Text) < 0, TBK_Inf.Text, -1 * CDbl(TBK_Inf.Text))
        If TBDateAch.Text = "" Then TBDateAch.Text = Now.ToShortDateString
        'Verifie si la bours et la devise existent
        If VerifieSiBourseEtDeviseExiste(1) = 0 Then Exit Sub
        If VerifieSiBourseEtDeviseExiste(2) = 0 Then Exit Sub
        ' K_Inf is negative after the sign check above, so this factor is below 1: an entry of -8
        ' gives 0.92.
        Dim K_Inf As Single = 1 + Me.PointVirgule(TBK_Inf.Text) / 100
        Dim LimiteInf As Single
        ' The lower limit depends on the state: below 2 it follows the purchase price, in state 2
        ' it follows the stored VMax (VMax 60 with K_Inf -10 gives 54), and in state 3 it keeps
        ' the stored limit. A state above 3, which BMaJEtat_Click can set, matches no case and
        ' writes a limit of zero.
        Select Case CInt(Lista.Rows(IndexActuel)("Etat"))
            Case Is < 2 : LimiteInf = Me.PointVirgule(TBValAch.Text) * K_Inf
            Case 2 : LimiteInf = Me.PointVirgule(Lista.Rows(IndexActuel)("VMax")) * K_Inf
            Case 3 : LimiteInf = Me.PointVirgule(Lista.Rows(IndexActuel)("LimiteInf"))
        End Select
        Lista.Rows(IndexActuel)("Titre") = TBNom.Text
        Lista.Rows(IndexActuel)("Sigle") = TBSigle.Text
        Lista.Rows(IndexActuel)("Bourse") = TBBourse.Text
        Lista.Rows(IndexActuel)("Code") = TBCode.Text
        Lista.Rows(IndexActuel)("Devise") = TBDevise.Text
        Lista.Rows(IndexActuel)("ValAch") = String.Format("{0:0.000}", PointVirgule(TBValAch.Text))
        Lista.Rows(IndexActuel)("DateAch") = CDate(TBDateAch.Text).ToString("dd/MM/yyyy")
        ' Percentages are stored rounded to whole numbers, so -7.4 is stored as -7.
        Lista.Rows(IndexActuel)("K_Inf") = String.Format("{0:0}", PointVirgule(TBK_Inf.Text))
        Lista.Rows(IndexActuel)("K_Sup") = String.Format("{0:0}", PointVirgule(TBK_Sup.Text))
        Lista.Rows(IndexActuel)("LimiteInf") = String.Format("{0:0.00}", LimiteInf)
        ' Recomputes the forecasts with the new K_Sup and K_Inf from the Min1An and Max1An boxes;
        ' that handler does nothing when either box is empty.
        Call BMaJPrevAchat_Click(Me, Nothing)
        Call AfficheData()
    End Sub
    ''' <summary>
    ''' Returns 1 when the entered name is known or the user agrees to add it, and 0 when the user
    ''' prefers to correct the entry. Any Mode other than 1 or 2 falls through and returns 0, the
    ''' function's default value.
    ''' </summary>
    Private Function VerifieSiBourseEtDeviseExiste(Mode As Integer) As Integer
        'mode = 1 --> Devise; Mode = 2 --> Bourse
        ' Without the parameter files nothing is checked, as the load's message says.
        If DTTDevise Is Nothing Then Return 1
        Select Case Mode
            Case 1
                Try
                    ' Select returns an empty array when nothing matches, so (0) throws and the
                    ' Catch asks the user; a filter that cannot be parsed, such as text containing
                    ' a quote, ends there too.
                    Dim Test As String = DTTDevise.Select("Devise = '" & TBDevise.Text & "'")(0)("Devise")
                    Return 1
                Catch
                    If MessageBox.Show("Ajouter """ & TBDevise.Text & """ au fichier des paramètres de ""Devise"" ?" & vbCr &
                                       "Si <OUI>, les valeurs ajoutées à ce fichier devront " & vbCr &
                                       "être corrigées pour permettre des évaluations d'achat " & vbCr &
                                       "ou de vente ce titre." & vbCr &
                                       "<Oui> pour enregistrer les nouvelles valeurs," & vbCr &
                                       "<Non> pour corriger l'encodage.", "Attention",
                                MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then Return 0
                    ' The -1 rate marks a rate still to be entered; AfficheEstimation refuses to
                    ' estimate while the title's currency rate is below zero.
                    DTTDevise.Rows.Add(New Object() {TBDevise.Text, "-1"})
                    Return 1
                End Try
            Case 2
                Try
                    Dim Test As String = DTTBourse.Select("Bourses = '" & TBBourse.Text & "'")(0)("Bourses")
                    Return 1
                Catch
                    If MessageBox.Show("Ajouter """ & TBBourse.Text & """ au fichier des paramètres de ""Bourse"" ?" & vbCr &
                                       "Si <OUI>, les valeurs ajoutées à ce fichier devront " & vbCr &
                                       "être corrigées pour permettre des évaluations d'achat " & vbCr &
                                       "ou de vente ce titre." & vbCr &
                                       "<Oui> pour enregistrer les nouvelles valeurs," & vbCr &
                                       "<Non> pour corriger l'encodage.", "Attention",
                                  MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then Return 0
                    ' The new exchange row takes the entered currency in its second position and
                    ' -1 for figures still to be entered; AfficheEstimation stops with a message
                    ' whenever the fixed fee it needs is below zero.
                    DTTBourse.Rows.Add(New Object() {TBBourse.Text, TBDevise.Text, "-1", "-1", "-1", "???"})
                    Return 1
                End Try
        End Select
    End Function
    ''' <summary>
    ''' Lets the user force Etat by hand. Only values of 0 and above are applied, and only after
    ''' confirmation, so a negative entry leaves the row unchanged; text that is not an integer
    ''' fails the conversion and is reported by the Catch.
    ''' </summary>
    Private Sub BMaJEtat_Click(sender As Object, e As EventArgs) Handles BMaJEtat.Click
        If IndexActuel < 0 Or TBEtat.Text = String.Empty Then Exit Sub
        Try
            Dim NewEtat As Integer = TBEtat.Text
            If NewEtat > -1 AndAlso MessageBox.Show("Les états 1, 2 et 3 sont attribués par le programme" & vbCr &
                                   "lors des mises à jours des cours." & vbCr &
                                   "Le passage à 0 réinitialise les valeurs VMin " & vbCr &
                                   "et VMax à leur valeur initiale (ValAch)." & vbCr &
                                   "Changer quand même l'état à " & NewEtat & " ? ", "Attention",
                                MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                Lista.Rows(IndexActuel)("Etat") = NewEtat
                ' Returning to 0 restarts the tracking of extremes from the purchase price in the
                ' box, so BMaJValAct_Click compares later prices against it.
                If NewEtat = 0 Then
                    Lista.Rows(IndexActuel)("VMin") = String.Format("{0:0.000}", PointVirgule(TBValAch.Text))
                    Lista.Rows(IndexActuel)("VMax") = Lista.Rows(IndexActuel)("VMin")
                End If
            End If
        Catch
            MessageBox.Show("La valeur " & TBEtat.Text & " n'est pas valide" & vbCr & "Modification ignorée.", "Attention")
        End Try
        Call AfficheData()
        TBValAct.Select()
    End Sub
    ''' <summary>
    ''' Records a new current price, widens VMin and VMax, recomputes the lower limit and the gain,
    ''' and moves Etat to its next state.
    ''' </summary>
    Private Sub BMaJValAct_Click(sender As Object, e As EventArgs) Handles BMaJValAct.Click
        If IndexActuel < 0 Or TBDateAct.Text = String.Empty Or TBValAct.Text = String.Empty Then Exit Sub
        ' K_Inf is stored negative and K_Sup positive, so -10 and 20 give factors of 0.9 and 1.2.
        Dim K_Inf As Single = 1 + Me.PointVirgule(Lista.Rows(IndexActuel)("K_Inf")) / 100
        Dim K_Sup As Single = 1 + Me.PointVirgule(Lista.Rows(IndexActuel)("K_Sup")) / 100
        Dim Etat As Integer = CInt(Lista.Rows(IndexActuel)("Etat"))
        Dim ValAct As Single = Me.PointVirgule(TBValAct.Text)
        Dim ValAch As Single = Me.PointVirgule(Lista.Rows(IndexActuel)("ValAch"))
        Dim VMin As Single = Me.PointVirgule(Lista.Rows(IndexActuel)("VMin"))
        Dim VMax As Single = Me.PointVirgule(Lista.Rows(IndexActuel)("VMax"))
        Dim ValLimiteInf As Single = ValAch * K_Inf
        Dim PrevAchatN As Single = Me.PointVirgule(Lista.Rows(IndexActuel)("PrvAchN"))
        ' Adds a 1% margin to the extra forecast: 52.8 becomes 53.328.
        Dim PrevAchatX As Single = Me.PointVirgule(Lista.Rows(IndexActuel)("PrvAchX")) * 1.01
        Dim BenefAct As Single
        Select Case Etat
            ' While waiting to buy, the state shows how far the price is below the forecasts. With
            ' PrvAchN 48 and PrvAchX 52.8, a price of 47 gives -3, 50 gives -2 and 55 gives -1.
            Case Is < 0
                If ValAct <= PrevAchatN Then
                    Etat = -3
                Else
                    If ValAct < PrevAchatX Then
                        Etat = -2
                    Else
                        Etat = -1
                    End If
                End If
            ' With ValAch 50, K_Inf -10 and K_Sup 20: a price below 45 gives 3, above 60 gives 2
            ' with the limit at 90% of that price, anything between gives 1.
            Case 0
                If ValAct < ValAch * K_Inf Then
                    Etat = 3
                ElseIf ValAct > ValAch * K_Sup Then
                    ValLimiteInf = ValAct * K_Inf
                    Etat = 2
                Else
                    Etat = 1
                End If
            ' Same thresholds as state 0, but a price between them leaves the state at 1 and the
            ' limit at ValAch * K_Inf from above.
            Case 1
                If ValAct < ValAch * K_Inf Then
                    Etat = 3
                ElseIf ValAct > ValAch * K_Sup Then
                    Etat = 2
                    ValLimiteInf = ValAct * K_Inf
                End If
            ' The limit trails the highest price: with VMax 60, a price of 66 gives 59.4 and a
            ' price of 58 gives 54, while 53 falls under 54 and moves to 3. VMax here is still the
            ' value before this price.
            Case 2
                If ValAct < VMax * K_Inf Then Etat = 3
                If ValAct > VMax Then
                    ValLimiteInf = ValAct * K_Inf
                Else
                    ValLimiteInf = VMax * K_Inf
                End If
            ' State 3 keeps the stored limit and returns to -1, waiting to buy again.
            Case 3 : ValLimiteInf = Me.PointVirgule(Lista.Rows(IndexActuel)("LimiteInf")) : Etat = -1
        End Select
        ' Extremes only widen; ElseIf is enough because a price cannot be both below VMin and
        ' above VMax while VMin does not exceed VMax.
        If ValAct < VMin Then
            VMin = ValAct
        ElseIf ValAct > VMax Then
            VMax = ValAct
        End If
        ' Gain as a fraction of the purchase price: 55 against 50 gives 0.1, stored as 10.0%.
        ' Single division by a ValAch of 0 gives Infinity or NaN, not an exception.
        BenefAct = (ValAct / ValAch) - 1
        Lista.Rows(IndexActuel)("Etat") = Etat
        Lista.Rows(IndexActuel)("VMin") = String.Format("{0:0.000}", VMin)
        Lista.Rows(IndexActuel)("VMax") = String.Format("{0:0.000}", VMax)
        ' TBDateAct must hold text CDate can read as a date.
        Lista.Rows(IndexActuel)("DateAct") = CDate(TBDateAct.Text).ToString("dd/MM/yyyy")
        Lista.Rows(IndexActuel)("ValAct") = String.Format("{0:0.000}", ValAct)
        Lista.Rows(IndexActuel)("LimiteInf") = String.Format("{0:0.00}", ValLimiteInf)
        Lista.Rows(IndexActuel)("B_Act") = String.Format("{0:0.0%}", BenefAct)
        Call AfficheData()
    End Sub
    ''' <summary>
    ''' Derives the normal and extra purchase forecasts from the one-year low and high and the row's
    ''' K_Sup and K_Inf, stores them with the low and high, and shows them.
    ''' </summary>
    Private Sub BMaJPrevAchat_Click(sender As Object, e As EventArgs) Handles BMaJPrevAchat.Click
        If IndexActuel < 0 Or TBMin1An.Text = String.Empty Or TBMax1An.Text = String.Empty Then Exit Sub
        Dim Min1An As Single = Me.PointVirgule(TBMin1An.Text)
        Dim Max1An As Single = Me.PointVirgule(TBMax1An.Text)
        ' Swapping lets the low and high be entered in either box.
        If Min1An > Max1An Then
            Dim Temp As Single = Min1An
            Min1An = Max1An
            Max1An = Temp
        End If
        ' The normal forecast sits K_Sup percent up the one-year range: low 40, high 100, K_Sup 20
        ' gives 40 + 60 * 0.2 = 52.
        Dim PrevAchN As Single = Min1An + ((Max1An - Min1An) * Me.PointVirgule(Lista.Rows(IndexActuel)("K_Sup")) / 100)
        Dim PrevAchX As Single = PrevAchN
        Dim PrevAchMax As Single = Min1An * (1 + Me.PointVirgule(Lista.Rows(IndexActuel)("K_Sup")) / 100)
        ' The forecast is capped at K_Sup percent above the low, here 40 * 1.2 = 48, and the extra
        ' forecast then rises by the size of the negative K_Inf: 48 * 1.1 = 52.8, shown in red.
        ' With low 40 and high 60 no cap applies and both stay 44, shown in gray.
        If PrevAchN > PrevAchMax Then
            PrevAchN = PrevAchMax
            PrevAchX = PrevAchMax * (1 - Me.PointVirgule(Lista.Rows(IndexActuel)("K_Inf")) / 100)
        End If
        Lista.Rows(IndexActuel)("PrvAchN") = String.Format("{0:0.00}", PrevAchN)
        Lista.Rows(IndexActuel)("Min1An") = String.Format("{0:0.00}", Min1An)
        Lista.Rows(IndexActuel)("Max1An") = String.Format("{0:0.00}", Max1An)
        Lista.Rows(IndexActuel)("PrvAchX") = String.Format("{0:0.00}", PrevAchX)
        ' The boxes take the stored formatted text, so they show the same rounding as the table.
        TBPrevAchNormal.Text = Lista.Rows(IndexActuel)("PrvAchN")
        TBPrevAchX.Text = Lista.Rows(IndexActuel)("PrvAchX")
        If PrevAchX > PrevAchN Then
            TBPrevAchX.ForeColor = Color.Red
        Else
            TBPrevAchX.ForeColor = Color.Gray
        End If
    End Sub
    ''' <summary>
    ''' A header click gives RowIndex -1: AfficheData then only shows -1 and AfficheEstimation hides
    ''' its verdict.
    ''' </summary>
    Private Sub DGVLista_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVLista.CellClick
        IndexActuel = e.RowIndex
        Call AfficheData()
        ' The estimation boxes are cleared first so no figures of the previous title remain;
        ' AfficheEstimation(0) then derives the quantity from the lot amount.
        VideEstimation()
        AfficheEstimation(0)
        TBValAct.Clear()
        TBValAct.Select()
    End Sub
    ''' <summary>
    ''' Clears the estimation outputs and currency labels, including TBFraisSuppl, which
    ''' AfficheEstimation also reads as input.
    ''' </summary>
    Private Sub VideEstimation()
        TBValeur.Clear()
        TBQte.Clear()
        TBBourseEstimation.Clear()
        TBTotalTitreDev.Clear()
        TBTotalTitreEuro.Clear()
        TBTotalFrFixEuro.Clear()
        TBTotalFrFixDev.Clear()
        TBCoutChangeFrFix.Clear()
        TBCoutChangeTitre.Clear()
        TBCourtageTitreEuro.Clear()
        TBFraisSuppl.Clear()
        TBCoursDevFrFix.Clear()
        TBCoursDevTitre.Clear()
        TBTauxChange.Clear()
        TBTauxCourtage.Clear()
        TBNet.Clear()
        LLot.Text = ""
        LDev1.Text = ""
        LDev2.Text = ""
        LDev3.Text = ""
    End Sub
    ''' <summary>
    ''' Builds a buy or sell estimate for the selected row; a Quantite of 0 means the quantity is
    ''' derived from the lot amount.
    ''' </summary>
    Private Sub AfficheEstimation(Quantite As Integer)
        ' Without the parameter files no estimate can be made, as the load's message says.
        If IndexActuel < 0 Or DTTBourse Is Nothing Then
            LEvaluation.Visible = False
            LLot.Visible = False
            Exit Sub
        End If
        LEvaluation.Visible = True
        Dim ValLot As Single
        Dim LotMontant As Integer
        If DTTParam IsNot Nothing Then
            ' The parameter table must contain a MontantBase row, or (0) throws.
            LotMontant = DTTParam.Select("NomValeur = 'MontantBase'")(0)("Valeur")
        Else
            LotMontant = 1000
        End If
        Dim Net As Single = 0
        Dim TotalAchat As Single = 0
        Dim Benef As Single = 0
        Dim TotalAuxFrFix As Single = 0
        Dim TotalAuxAchat As Single = 0
        ' The extra fee is read from its box and written back formatted below, so a value typed by
        ' the user survives each recalculation.
        Dim FraisSuppl As Single = PointVirgule(TBFraisSuppl.Text)
        Dim FrFix As Single = 0
        Dim Qte As Integer
        Dim Etat As Integer = Lista.Rows(IndexActuel)("Etat")
        ' The row's exchange must exist in DTTBourse; the checks run when adding or editing a
        ' title append one when it is missing.
        Dim DTRBourse As DataRow = DTTBourse.Select("Bourses = '" & Lista.Rows(IndexActuel)("Bourse") & "'")(0)
        TBBourseEstimation.Text = DTRBourse("Bourses")
        LDev3.Text = Lista.Rows(IndexActuel)("Devise")
        LDev1.Text = LDev3.Text
        ' Rates divide amounts in the row's currency to give euros, so a rate of 1 leaves amounts
        ' unchanged; a negative rate is a placeholder and stops the estimate.
        Dim Cdtitre As Single = CSng(DTTDevise.Select("Devise = '" & Lista.Rows(IndexActuel)("Devise") & "'")(0)("Cours"))
        If Cdtitre < 0 Then
            MessageBox.Show("Les cours de la devise " & LDev3.Text & vbCr & "doit être défini." & vbCr & "Impossible de calculer une estimation pour ce titre", "Attention")
            Exit Sub
        End If
        LDev2.Text = DTRBourse("DevFraisFix")
        Dim CdFrFix As Single = CSng(DTTDevise.Select("Devise = '" & DTRBourse("DevFraisFix") & "'")(0)("Cours"))
        Dim ValAct As Single = PointVirgule(Lista.Rows(IndexActuel)("ValAct"))
        Dim ValAch As Single = PointVirgule(Lista.Rows(IndexActuel)("ValAch"))
        ' CBCourtier must name a row of DTTCourtier, or (0) throws; rates are percentages, so 0.5
        ' becomes 0.005.
        Dim pcCourtage As Single = DTTCourtier.Select("Courtier = '" & CBCourtier.Text & "'")(0)("%_Courtage") / 100
        Dim pcChange As Single = DTTCourtier.Select("Courtier = '" & CBCourtier.Text & "'")(0)("%_Change") / 100
        ' A negative state means buy, with the lot priced at the current price; any other state
        ' means sell, with the lot priced at the purchase price and the profit group shown.
        If Etat < 0 Then
            LEvaluation.Text = "ACHETER"
            LLot.Text = "Lot par défaut de ± " & LotMontant & " Euros"
            LLot.Visible = True
            LNet.Text = "A payer"
            ValLot = PointVirgule(Lista.Rows(IndexActuel)("ValAct"))
            GRProfit.Visible = False
        Else
            LEvaluation.Text = "VENDRE"
            LLot.Visible = False
            LNet.Text = "A recevoir"
            ValLot = PointVirgule(Lista.Rows(IndexActuel)("ValAch"))
            GRProfit.Visible = True
        End If
        If Quantite = 0 Then
            ' Integer division on the rounded price: 1000 \ 37 gives 27 shares. A price that rounds
            ' to 0 is divided as it is: 1000 / 0,4 gives 2500.
            Qte = If(CLng(ValLot) = 0, LotMontant / ValLot, LotMontant \ CLng(ValLot))
        Else
            Qte = Quantite
        End If
        TBQte.Text = Qte
        Dim TotalTitreDev As Single = ValAct * Qte
        ' The fixed fee comes from the tier of the current value: 27 * 37 = 999 uses column 2500
        ' and 4000 uses column 5000; above 50000 no tier applies and the estimate stops.
        If TotalTitreDev < 2501 Then
            FrFix = DTRBourse("2500")
        ElseIf TotalTitreDev < 5001 Then
            FrFix = DTRBourse("5000")
        ElseIf TotalTitreDev < 50001 Then
            FrFix = DTRBourse("50000")
        Else
            FrFix = -1
        End If
        '***************************************************************************
        If FrFix < 0 Then
            MessageBox.Show("Les frais fixes pour la bourse " & vbCr & TBBourseEstimation.Text & " doivent être définis." & vbCr & "Impossible de calculer une estimation pour ce titre", "Attention")
            Exit Sub
        End If
        '***************************************************************************
        Dim TotalTitreEuro As Single = TotalTitreDev / Cdtitre
        Dim TotalTitreAchDev As Single = ValAch * Qte
        Dim TotalTitreAchEuro As Single = TotalTitreAchDev / Cdtitre
        Dim TotalFrFixEuro As Single = FrFix / CdFrFix
        '***************************************************************************
        Dim CourtageTitre As Single = TotalTitreEuro * pcCourtage
        Dim CourtageTitreAch As Single = TotalTitreAchEuro * pcCourtage
        '***************************************************************************
        Dim CoutDivTit, CoutDivTitAch As Single
        ' A rate of exactly 1 is treated as the euro itself, so no exchange cost is charged.
        If Cdtitre = 1 Then
            CoutDivTit = 0
            CoutDivTitAch = 0
        Else
            CoutDivTit = TotalTitreEuro * pcChange
            CoutDivTitAch = TotalTitreAchEuro * pcChange
        End If
        Dim CoutDivFrFix As Single
        If CdFrFix = 1 Then
            CoutDivFrFix = 0
        Else
            CoutDivFrFix = TotalFrFixEuro * pcChange
        End If

        '***************************************************************************
        TBValeur.Text = String.Format("{0:0.00}", TotalTitreDev)
        '***************************************************************************
        TBTotalTitreDev.Text = String.Format("{0:0.00}", TotalTitreDev)
        TBTotalTitreEuro.Text = String.Format("{0:0.00}", TotalTitreEuro)
        TBTotalFrFixEuro.Text = String.Format("{0:0.00}", TotalFrFixEuro)
        TBTotalFrFixDev.Text = String.Format("{0:0.00}", FrFix)
        TBCoutChangeFrFix.Text = String.Format("{0:0.00}", CoutDivFrFix)
        TBCoutChangeTitre.Text = String.Format("{0:0.00}", CoutDivTit)
        TBCourtageTitreEuro.Text = String.Format("{0:0.00}", CourtageTitre)
        TBFraisSuppl.Text = String.Format("{0:0.00}", FraisSuppl)
        TBCoursDevFrFix.Text = String.Format("{0:0.00}", CdFrFix)
        TBCoursDevTitre.Text = String.Format("{0:0.00}", Cdtitre)
        TBTauxChange.Text = String.Format("{0:0.00%}", pcChange)
        TBTauxCourtage.Text = String.Format("{0:0.00%}", pcCourtage)
        '***************************************************************************
        TotalAuxFrFix = TotalFrFixEuro + CoutDivFrFix + CoutDivTit + CourtageTitre + FraisSuppl
        TotalAuxAchat = TotalFrFixEuro + CoutDivFrFix + CoutDivTitAch + CourtageTitreAch + FraisSuppl
        '***************************************************************************
        If Etat < 0 Then
            Net = TotalTitreEuro + TotalAuxFrFix
            TBNet.ForeColor = Color.Red
        Else
            TBNet.ForeColor = Color.Blue
            Net = TotalTitreEuro - TotalAuxFrFix
            TotalAchat = TotalTitreAchEuro + TotalAuxAchat
            Benef = Net - TotalAchat
            If Benef < 0 Then
                TBProfit.ForeColor = Color.Red
            Else
                TBProfit.ForeColor = Color.Blue
            End If
        End If
        '***************************************************************************
        TBNet.Text = String.Format("{0:0.00}", Net)
        TBNetAch.Text = String.Format("{0:0.00}", TotalAchat)
        TBProfit.Text = String.Format("{0:0.00}", Benef)
    End Sub

    ''' <summary>
    ''' Copies the selected row's stored text into the edit boxes; TBIndex shows -1 even with
    ''' nothing selected, and the rest is skipped.
    ''' </summary>
    Private Sub AfficheData()
        TBIndex.Text = CStr(IndexActuel)
        If IndexActuel < 0 Then Exit Sub
        TBNom.Text = Lista.Rows(IndexActuel)("Titre")
        TBSigle.Text = Lista.Rows(IndexActuel)("Sigle")
        TBBourse.Text = Lista.Rows(IndexActuel)("Bourse")
        TBCode.Text = Lista.Rows(IndexActuel)("Code")
        TBDevise.Text = Lista.Rows(IndexActuel)("Devise")
        TBValAch.Text = Lista.Rows(IndexActuel)("ValAch")
        TBDateAch.Text = Lista.Rows(IndexActuel)("DateAch")
        TBK_Inf.Text = Lista.Rows(IndexActuel)("K_Inf")
        TBK_Sup.Text = Lista.Rows(IndexActuel)("K_Sup")
        TBLimite.Text = Lista.Rows(IndexActuel)("LimiteInf")
        TBPrevAchNormal.Text = Lista.Rows(IndexActuel)("PrvAchN")
        TBMin1An.Text = Lista.Rows(IndexActuel)("Min1An")
        TBMax1An.Text = Lista.Rows(IndexActuel)("Max1An")
        TBPrevAchX.Text = Lista.Rows(IndexActuel)("PrvAchX")
        ' Same coloring as BMaJPrevAchat_Click: red marks a capped forecast where the extra
        ' forecast exceeds the normal one.
        If Me.PointVirgule(Lista.Rows(IndexActuel)("PrvAchX")) > Me.PointVirgule(Lista.Rows(IndexActuel)("PrvAchN")) Then
            TBPrevAchX.ForeColor = Color.Red
        Else
            TBPrevAchX.ForeColor = Color.Gray
        End If
        CBBourse.Visible = False
        CBDevise.Visible = False
        Call AffichageEtat()
        Call BRecalcule_Click(Me, Nothing)

    End Sub
End Class
