''' <summary>
''' Tests the title list through FBase: adding a title whose name already exists while nothing is
''' selected, deleting a title from the price box, and colouring rows by state. Each test starts
''' from the harness's five titles and answers message boxes from the queue.
''' </summary>
Public Class ListTests
    <Fact>
    Sub Ajouter_ExistingTitleWithNothingSelected_YesUpdatesIt_NoLeavesAll()
        Using F = Open()
            For Each Answer In {DialogResult.No, DialogResult.Yes}
                F.TBNom.Text = "Gamma" : F.TBSigle.Text = "GAM" : F.TBBourse.Text = "Euronext" : F.TBDevise.Text = "EUR"
                F.TBValAch.Text = "120" : F.TBK_Inf.Text = "10" : F.TBK_Sup.Text = "20"
                Answers.Enqueue(Answer)
                ' With nothing selected the existing Gamma is found by name; No changes nothing,
                ' Yes updates its ValAch in place, and the count stays 5.
                F.BAjout.PerformClick()
                Assert.Equal(5, F.DGVLista.Rows.Count)
                Assert.Equal(If(Answer = DialogResult.Yes, "120,000", "100,000"), Cell(F, 2, "ValAch"))
                Assert.Equal("100,000", Cell(F, 0, "ValAch"))
            Next
            Assert.Equal(2, Shown)
        End Using
    End Sub

    <Fact>
    Sub Delete_Yes_RemovesTitleFromListAndSavedFile()
        Using F = Open()
            F.CHKColor.Checked = True
            Pick(F, 1)
            Answers.Enqueue(DialogResult.Yes)
            Key(F, Keys.Delete)
            Assert.Equal(4, F.DGVLista.Rows.Count)
            ' Gamma, now row 1, shows its state-2 background, so colours follow the rows after the
            ' delete.
            Assert.Equal(Color.LightBlue, F.DGVLista.Rows(1).DefaultCellStyle.BackColor)
            F.BRegistrarDatos.PerformClick()
            Dim Saved = File.ReadAllLines(Data("Liste.csv"))
            ' The header plus the four remaining titles.
            Assert.Equal(5, Saved.Length)
            Assert.DoesNotContain(Saved, Function(L) L.StartsWith("Beta;"))
        End Using
    End Sub

    <Fact>
    Sub Color_AfterReload_EachRowTakesItsStateColours()
        Using F = Open()
            Pick(F, 0)
            Key(F, Keys.Down)
            F.BCargarDatos.PerformClick()
            F.CHKColor.Checked = True
            ' Alpha (state -1) keeps the form's colour, Beta (1) is green and Gamma (2) blue on
            ' light blue; unchecking sets the background back to white.
            Assert.Equal(F.ForeColor, F.DGVLista.Rows(0).DefaultCellStyle.ForeColor)
            Assert.Equal(Color.Green, F.DGVLista.Rows(1).DefaultCellStyle.ForeColor)
            Assert.Equal(Color.LightBlue, F.DGVLista.Rows(2).DefaultCellStyle.BackColor)
            Assert.Equal(Color.Blue, F.DGVLista.Rows(2).DefaultCellStyle.ForeColor)
            F.CHKColor.Checked = False
            Assert.Equal(Color.White, F.DGVLista.Rows(2).DefaultCellStyle.BackColor)
        End Using
    End Sub
End Class
