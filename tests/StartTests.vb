''' <summary>
''' Tests the form's startup: which list and parameter files it loads into its grids, and how it
''' copes when one file is missing. Each test opens the form through Open, sometimes with one file
''' left out, then checks Shown. After a missing file it is checked once more after further actions.
''' The tests set text boxes, click buttons and check grids, labels and the data folder.
''' </summary>
Public Class StartTests
    <Fact>
    Sub Start_ReadsListParametersAndBacksThemUp()
        Using F = Open()
            Assert.Equal("Suivi de titres", F.Text)
            Assert.Equal(0, Shown)
            Assert.Equal(5, F.DGVLista.Rows.Count)
            Assert.Equal("Gamma", Cell(F, 2, "Titre"))
            Assert.Equal("Euronext", F.DGVFrFix.Rows(0).Cells(0).Value)
            Assert.Equal("Banque", F.DGVFrVar.Rows(0).Cells(0).Value)
            Assert.Equal("EUR", F.DGVDev.Rows(0).Cells(0).Value)
            Assert.Equal("Banque", F.CBCourtier.Text)
            ' Each of the four files read at start must leave exactly one backup in Datos, named
            ' after the file plus a four-character group and four two-character groups.
            For Each Name In {"Liste", "ParamFrFix", "ParamFrVar", "ParamDev"}
                Assert.Single(Directory.GetFiles(Path.Combine(Folder, "Datos"), Name & ".csv_????_??_??_??_??.TXT"))
            Next
        End Using
    End Sub

    <Fact>
    Sub Start_WithoutParamProg_WarnsThenUsesLotOf1000()
        Using F = Open(Skip:="ParamProg.csv")
            Assert.Equal(1, Shown)
            ' Without ParamProg.csv, the first row's quantity of 10 is still shown, and the lot
            ' label falls back to 1000.
            Pick(F, 0)
            Assert.Equal("10", F.TBQte.Text)
            Assert.Contains("1000", F.LLot.Text)
        End Using
    End Sub

    <Fact>
    Sub Start_WithoutListe_WarnsThenSauverAndAjouterDoNothing()
        Using F = Open(Skip:="Liste.csv")
            Assert.Equal(1, Shown)
            Assert.Equal(0, F.DGVLista.Rows.Count)
            F.BRegistrarDatos.PerformClick()
            ' Saving writes no Liste.csv when none was loaded.
            Assert.False(File.Exists(Data("Liste.csv")))
            F.TBNom.Text = "Zeta" : F.TBBourse.Text = "Euronext" : F.TBDevise.Text = "EUR" : F.TBValAch.Text = "50" : F.TBK_Inf.Text = "10" : F.TBK_Sup.Text = "20"
            F.BAjout.PerformClick()
            Assert.Equal(0, F.DGVLista.Rows.Count)
        End Using
    End Sub

    ' The message says that no estimate is made and no exchange or currency checked.
    <Fact>
    Sub Start_WithoutAParameterFile_WarnsThenListJobsWorkWithoutEstimate()
        Using F = Open(Skip:="ParamFrFix.csv")
            Assert.Equal(1, Shown)
            Pick(F, 0)
            Assert.Equal("Alpha", F.TBNom.Text)
            Assert.False(F.LEvaluation.Visible)
            Raise(F.LBourse, "OnClick", EventArgs.Empty)
            F.TBNom.Text = "Zeta" : F.TBBourse.Text = "NYSE" : F.TBDevise.Text = "GBP" : F.TBValAch.Text = "50" : F.TBK_Inf.Text = "10" : F.TBK_Sup.Text = "20"
            F.BAjout.PerformClick()
            ' Shown staying at 1 means adding Zeta triggers no further count despite the unchecked
            ' exchange and currency.
            Assert.Equal(1, Shown)
            F.BRegistrarDatos.PerformClick()
            Assert.Equal(7, File.ReadAllLines(Data("Liste.csv")).Length)
            ' Saving rewrites the list but does not recreate the skipped parameter file.
            Assert.False(File.Exists(Data("ParamFrFix.csv")))
        End Using
    End Sub
End Class
