' Loads a list file and three fee and currency parameter files into DataTables, binds them to
' grids and combo boxes, and writes them back in the same layout. Every reader takes the first
' line as column names and each later line as one row, split on SeparadorSplit. Every writer emits
' the names and then the rows, joined the same way. Before a file is read, a copy is made beside
' it with its last-write time added to its name. Load sets the paths and styles the controls, then
' calls BCargarDatos_Click, which reads the list and then ChargeParametres. BRegistrarDatos_Click
' saves the list and then SauveParametre. Each table's AcceptChanges state, together with
' ExisteModif, drives the unsaved-changes prompt in BFin_Click, and closing the form also goes
' through that prompt.
Imports System.IO
Imports System.Text

Partial Public Class FBase

    Private Sub FBase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The data folder sits under the process's current directory, so which files are found
        ' depends on where the program is started from.
        Carpeta = CurDir() + "\Datos\"
        TBFichDatos.Text = Carpeta + "Liste.csv"
        ' Each parameter file name is prefixed with the folder in place, so these four lines rely
        ' on Load running only once.
        NombreFicherParamFrFix = Carpeta + NombreFicherParamFrFix
        NombreFicherParamFrVar = Carpeta + NombreFicherParamFrVar
        NombreFicherParamDev = Carpeta + NombreFicherParamDev
        NombreFicherParamProg = Carpeta + NombreFicherParamProg

        ' The program parameters are read before anything else and on their own, into DTTParam;
        ' the list and fee tables come later, from BCargarDatos_Click.
        LitParamProg()

        ' This is the start state: no current index, no pending modification, and loading not
        ' complete. ChargementComplet becomes True only near the end of BCargarDatos_Click.
        IndexActuel = -1
        ExisteModif = False
        ChargementComplet = False
        CHKColor.Checked = False
        ' Loads and saves use NombreFicheroDatos rather than the text box, which they read only to
        ' test for empty; both start on the default list path.
        NombreFicheroDatos = TBFichDatos.Text

        ' The list grid cannot add rows, while the three parameter grids can; their new rows are
        ' added to the table by DGVParametres_CellEnter.
        DGVLista.AllowUserToAddRows = False
        DGVLista.AllowUserToOrderColumns = False
        DGVLista.ColumnHeadersVisible = True
        DGVLista.RowHeadersVisible = False
        DGVLista.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DGVLista.MultiSelect = False
        DGVLista.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVLista.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        DGVLista.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVLista.DefaultCellStyle.SelectionBackColor = Color.Yellow
        DGVLista.DefaultCellStyle.SelectionForeColor = Color.Green

        DGVFrFix.AllowUserToAddRows = True
        DGVFrFix.AllowUserToOrderColumns = False
        DGVFrFix.ColumnHeadersVisible = True
        DGVFrFix.RowHeadersVisible = False
        DGVFrFix.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DGVFrFix.MultiSelect = False
        DGVFrFix.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVFrFix.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        DGVFrFix.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGVFrVar.AllowUserToAddRows = True
        DGVFrVar.AllowUserToOrderColumns = False
        DGVFrVar.ColumnHeadersVisible = True
        DGVFrVar.RowHeadersVisible = False
        DGVFrVar.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DGVFrVar.MultiSelect = False
        DGVFrVar.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVFrVar.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        DGVFrVar.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DGVDev.AllowUserToAddRows = True
        DGVDev.AllowUserToOrderColumns = False
        DGVDev.ColumnHeadersVisible = True
        DGVDev.RowHeadersVisible = False
        DGVDev.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DGVDev.MultiSelect = False
        DGVDev.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGVDev.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        DGVDev.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Each combo box is given the exact bounds of its text box, so either one can be shown in
        ' the same place.
        CBBourse.Top = TBBourse.Top
        CBBourse.Left = TBBourse.Left
        CBBourse.Height = TBBourse.Height
        CBBourse.Width = TBBourse.Width

        CBDevise.Top = TBDevise.Top
        CBDevise.Left = TBDevise.Left
        CBDevise.Height = TBDevise.Height
        CBDevise.Width = TBDevise.Width

        GroupBox1.ForeColor = Color.Blue
        GroupBox2.ForeColor = Color.Blue
        GroupBox3.ForeColor = Color.Blue
        GroupBox4.ForeColor = Color.Blue
        GroupBox5.ForeColor = Color.Blue
        GroupBox6.ForeColor = Color.Blue
        GroupBox7.ForeColor = Color.Blue
        GroupBox8.ForeColor = Color.Blue

        TBValPrec.Font = New Font("Courier New", 10, FontStyle.Bold)
        TBValPrec.ForeColor = Color.Blue
        TBValPrec.BackColor = Color.White
        TBenef.Font = New Font("Courier New", 10, FontStyle.Bold)
        TBenef.BackColor = Me.BackColor
        TBQte.Font = New Font("Courier New", 10, FontStyle.Bold)
        TBQte.ForeColor = Color.Red
        TBQte.BackColor = Color.Yellow
        TBNet.Font = New Font("Courier New", 10, FontStyle.Bold)
        TBNet.BackColor = Color.Yellow
        TBProfit.Font = New Font("Courier New", 10, FontStyle.Bold)
        TBProfit.BackColor = Color.Yellow

        DGVFrFix.DefaultCellStyle.ForeColor = Color.Black
        DGVFrVar.DefaultCellStyle.ForeColor = Color.Black
        DGVDev.DefaultCellStyle.ForeColor = Color.Black

        ' The default list and the parameter files are loaded at startup exactly as a click on the
        ' load button would load them.
        BCargarDatos_Click(Me, Nothing)
    End Sub

    Private Sub LitParamProg()
        ' When the file is missing, DTTParam is left as Nothing rather than as an empty table.
        If Not IO.File.Exists(NombreFicherParamProg) Then
            MessageBox.Show("Fichier des paramètres du programme non trouvé." & vbCr & "Utilisation des valeurs par défaut.", "Attention")
            DTTParam = Nothing
            Exit Sub
        End If
        FichierALire = New StreamReader(NombreFicherParamProg, Encoding.Default)
        DTTParam = New DataTable
        ' The first line supplies the column names, so each header field becomes one string
        ' column.
        LineaTMP = FichierALire.ReadLine
        DttTMP = LineaTMP.Split(SeparadorSplit)
        For ValLoop = 0 To DttTMP.Count - 1
            DTTParam.Columns.Add(DttTMP(ValLoop))
        Next ValLoop
        ' Each remaining line becomes one row. A line with fewer fields leaves the trailing
        ' columns empty, and one with more fields than there are columns makes Rows.Add throw.
        While FichierALire.Peek <> -1
            LineaTMP = FichierALire.ReadLine
            DttTMP = LineaTMP.Split(SeparadorSplit)
            DTTParam.Rows.Add(DttTMP)
        End While
        FichierALire.Close()
        FichierALire.Dispose()
    End Sub

    Private Sub ChargeParametres()
        ' If any one of the three files is missing, nothing is reloaded, and the tables from an
        ' earlier load stay bound and editable.
        If Not IO.File.Exists(NombreFicherParamFrFix) Or Not IO.File.Exists(NombreFicherParamFrVar) Or Not IO.File.Exists(NombreFicherParamDev) Then
            MessageBox.Show("Fichier(s) de paramètres non trouvé(s)." & vbCr & "Evaluation du coût d'une transaction impossible." & vbCr & "Existance des bourses et des devises non vérifiée.", "Attention")
            Exit Sub
        End If

        ' Under Mono a grid's new-row line leaves a pending row that makes Charger show it short.
        For Each Table In {DTTBourse, DTTCourtier, DTTDevise}
            If Not Table Is Nothing Then BindingContext(Table).CancelCurrentEdit()
        Next
        ' The old tables are cleared and disposed; its Try blocks absorb the Nothing tables
        ' present on the first load.
        BorrarParametros()

        If IO.File.Exists(NombreFicherParamFrFix) Then
            ' The backup name is the full original path plus an underscore-separated year, month,
            ' day, hour and minute from the last write, then .TXT. Because overwrite is True, two
            ' loads within the same minute keep only one copy.
            IO.File.Copy(NombreFicherParamFrFix, NombreFicherParamFrFix + IO.File.GetLastWriteTime(NombreFicherParamFrFix).ToString("_yyyy_MM_dd_HH_mm.TXT"), True)
        End If
        FichierALire = New StreamReader(NombreFicherParamFrFix, Encoding.Default)
        DTTBourse = New DataTable
        LineaTMP = FichierALire.ReadLine
        DttTMP = LineaTMP.Split(SeparadorSplit)
        For ValLoop = 0 To DttTMP.Count - 1
            DTTBourse.Columns.Add(DttTMP(ValLoop))
        Next ValLoop
        While FichierALire.Peek <> -1
            LineaTMP = FichierALire.ReadLine
            DttTMP = LineaTMP.Split(SeparadorSplit)
            DTTBourse.Rows.Add(DttTMP)
        End While
        FichierALire.Close()
        FichierALire.Dispose()
        ' Marking the loaded rows unchanged lets GetChanges in BFin_Click return Nothing until the
        ' user actually edits something.
        DTTBourse.AcceptChanges()

        If IO.File.Exists(NombreFicherParamFrVar) Then
            IO.File.Copy(NombreFicherParamFrVar, NombreFicherParamFrVar + IO.File.GetLastWriteTime(NombreFicherParamFrVar).ToString("_yyyy_MM_dd_HH_mm.TXT"), True)
        End If
        FichierALire = New StreamReader(NombreFicherParamFrVar, Encoding.Default)
        DTTCourtier = New DataTable
        LineaTMP = FichierALire.ReadLine
        DttTMP = LineaTMP.Split(SeparadorSplit)
        For ValLoop = 0 To DttTMP.Count - 1
            DTTCourtier.Columns.Add(DttTMP(ValLoop))
        Next ValLoop
        While FichierALire.Peek <> -1
            LineaTMP = FichierALire.ReadLine
            DttTMP = LineaTMP.Split(SeparadorSplit)
            DTTCourtier.Rows.Add(DttTMP)
        End While
        FichierALire.Close()
        FichierALire.Dispose()
        DTTCourtier.AcceptChanges()

        If IO.File.Exists(NombreFicherParamDev) Then
            IO.File.Copy(NombreFicherParamDev, NombreFicherParamDev + IO.File.GetLastWriteTime(NombreFicherParamDev).ToString("_yyyy_MM_dd_HH_mm.TXT"), True)
        End If
        FichierALire = New StreamReader(NombreFicherParamDev, Encoding.Default)
        DTTDevise = New DataTable
        LineaTMP = FichierALire.ReadLine
        DttTMP = LineaTMP.Split(SeparadorSplit)
        For ValLoop = 0 To DttTMP.Count - 1
            DTTDevise.Columns.Add(DttTMP(ValLoop))
        Next ValLoop
        While FichierALire.Peek <> -1
            LineaTMP = FichierALire.ReadLine
            DttTMP = LineaTMP.Split(SeparadorSplit)
            DTTDevise.Rows.Add(DttTMP)
        End While
        FichierALire.Close()
        FichierALire.Dispose()
        DTTDevise.AcceptChanges()

        ' Mono throws in CalculateColumnCellWidth when a grid with its new-row line is bound: bind
        ' without that line, then give it back.
        DGVFrFix.AllowUserToAddRows = False : DGVFrVar.AllowUserToAddRows = False : DGVDev.AllowUserToAddRows = False
        DGVFrFix.DataSource = DTTBourse
        DGVFrVar.DataSource = DTTCourtier
        DGVDev.DataSource = DTTDevise
        DGVFrFix.AllowUserToAddRows = True : DGVFrVar.AllowUserToAddRows = True : DGVDev.AllowUserToAddRows = True

        ' Each combo box is bound to the same table as its grid, so through the form's
        ' BindingContext the two share one current position.
        CBBourse.DataSource = DTTBourse
        ' The combo shows the file's first column, so that column should hold the name the user
        ' picks from.
        CBBourse.DisplayMember = DTTBourse.Columns(0).ColumnName
        CBCourtier.DataSource = DTTCourtier
        CBCourtier.DisplayMember = DTTCourtier.Columns(0).ColumnName
        CBDevise.DataSource = DTTDevise
        CBDevise.DisplayMember = DTTDevise.Columns(0).ColumnName

        ' ExisteModif is reset because the freshly loaded tables match their files.
        ExisteModif = False
    End Sub

    Private Sub SauveParametre()
        ' The parameter tables are Nothing when their files were missing at load: there is nothing
        ' of theirs to write.
        If DTTBourse Is Nothing Then ExisteModif = False : Exit Sub
        ' A row that DGVParametres_CellEnter adds stays pending until the grid leaves it, and empty
        ' when the new-row line was only passed through: commit it and drop the empty ones.
        For Each Table In {DTTBourse, DTTCourtier, DTTDevise}
            BindingContext(Table).EndCurrentEdit()
            For Each Row In Table.Select().Where(Function(R) R.ItemArray.All(Function(V) IsDBNull(V)))
                Table.Rows.Remove(Row)
            Next
            ' AcceptChanges runs before writing so rows deleted in the grid leave the table, as in
            ' BRegistrarDatos_Click.
            Table.AcceptChanges()
        Next
        ' #### SAUVE BOURSE
        FichierAEcrire = New StreamWriter(NombreFicherParamFrFix, False, Encoding.Default)
        ' The header is the column names joined by SeparadorSplit, with none after the last. For
        ' columns A, B and C this gives A, separator, B, separator, C.
        LineaTMP = ""
        For ValLoop = 0 To DTTBourse.Columns.Count - 1
            LineaTMP &= DTTBourse.Columns(ValLoop).ColumnName & IIf(ValLoop < DTTBourse.Columns.Count - 1, SeparadorSplit, "")
        Next ValLoop
        FichierAEcrire.WriteLine(LineaTMP)
        ' Each row is written in column order in the same joined form, so the file reloads into
        ' the same columns through ChargeParametres.
        For ValLoopY = 0 To DTTBourse.Rows.Count - 1
            LineaTMP = ""
            For ValLoopX = 0 To DTTBourse.Columns.Count - 1
                LineaTMP &= DTTBourse.Rows(ValLoopY)(ValLoopX) & IIf(ValLoopX < DTTBourse.Columns.Count - 1, SeparadorSplit, "")
            Next ValLoopX
            FichierAEcrire.WriteLine(LineaTMP)
        Next ValLoopY
        FichierAEcrire.Close()
        FichierAEcrire.Dispose()
        ' Accepting after the write makes these rows the new baseline for GetChanges in
        ' BFin_Click.
        DTTBourse.AcceptChanges()
        ' #### SAUVE COURTIER
        FichierAEcrire = New StreamWriter(NombreFicherParamFrVar, False, Encoding.Default)
        LineaTMP = ""
        For ValLoop = 0 To DTTCourtier.Columns.Count - 1
            LineaTMP &= DTTCourtier.Columns(ValLoop).ColumnName & IIf(ValLoop < DTTCourtier.Columns.Count - 1, SeparadorSplit, "")
        Next ValLoop
        FichierAEcrire.WriteLine(LineaTMP)
        For ValLoopY = 0 To DTTCourtier.Rows.Count - 1
            LineaTMP = ""
            For ValLoopX = 0 To DTTCourtier.Columns.Count - 1
                LineaTMP &= DTTCourtier.Rows(ValLoopY)(ValLoopX) & IIf(ValLoopX < DTTCourtier.Columns.Count - 1, SeparadorSplit, "")
            Next ValLoopX
            FichierAEcrire.WriteLine(LineaTMP)
        Next ValLoopY
        FichierAEcrire.Close()
        FichierAEcrire.Dispose()
        DTTCourtier.AcceptChanges()
        ' #### SAUVE DEVISE
        FichierAEcrire = New StreamWriter(NombreFicherParamDev, False, Encoding.Default)
        LineaTMP = ""
        For ValLoop = 0 To DTTDevise.Columns.Count - 1
            LineaTMP &= DTTDevise.Columns(ValLoop).ColumnName & IIf(ValLoop < DTTDevise.Columns.Count - 1, SeparadorSplit, "")
        Next ValLoop
        FichierAEcrire.WriteLine(LineaTMP)
        For ValLoopY = 0 To DTTDevise.Rows.Count - 1
            LineaTMP = ""
            For ValLoopX = 0 To DTTDevise.Columns.Count - 1
                LineaTMP &= DTTDevise.Rows(ValLoopY)(ValLoopX) & IIf(ValLoopX < DTTDevise.Columns.Count - 1, SeparadorSplit, "")
            Next ValLoopX
            FichierAEcrire.WriteLine(LineaTMP)
        Next ValLoopY
        FichierAEcrire.Close()
        FichierAEcrire.Dispose()
        DTTDevise.AcceptChanges()

        ' All three files have now been rewritten, so the modification flag is cleared and the
        ' grid selections removed.
        ExisteModif = False
        BClearDGVSelection_Click(Me, Nothing)
    End Sub

    Private Sub DGVParametres_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DGVFrFix.CellEnter, DGVFrVar.CellEnter, DGVDev.CellEnter
        ' Mono's own new-row code cancels a row typed in the new-row line, or ends the program: the
        ' table's new row is added here instead and the grid rebuilt on it.
        Dim Gestion As CurrencyManager = BindingContext(sender.DataSource)
        ' The grid's new-row line has an index equal to the number of bound rows. With 3 rows that
        ' line is index 3, and 3 >= 3 adds a fourth, pending row to the table, which Refresh then
        ' shows.
        If e.RowIndex >= Gestion.Count Then Gestion.AddNew() : Gestion.Refresh()
    End Sub

    Private Sub BFin_Click(sender As Object, e As EventArgs) Handles BFin.Click
        ' Each table is checked for Nothing before GetChanges. Changes are only reported since the
        ' last AcceptChanges, which load and save both call, so only user edits trigger the
        ' prompt.
        ' Under Mono a click on the list's current row leaves an edit open that GetChanges misses.
        If Not Lista Is Nothing Then BindingContext(Lista).EndCurrentEdit()
        ' Or evaluates every clause, but each table's own AndAlso keeps GetChanges off a table
        ' that is Nothing.
        If (Not Lista Is Nothing AndAlso Not Lista.GetChanges Is Nothing) Or (Not DTTBourse Is Nothing AndAlso Not DTTBourse.GetChanges Is Nothing) Or (Not DTTCourtier Is Nothing AndAlso Not DTTCourtier.GetChanges Is Nothing) Or (Not DTTDevise Is Nothing AndAlso Not DTTDevise.GetChanges Is Nothing) Or ExisteModif Then
            ' Yes saves and then exits, No exits without saving, and Cancel returns with the
            ' program still running.
            Select Case MessageBox.Show("Modifcations non sauvées." & vbCr & "Enregistrer maintenant ?", "Attention", MessageBoxButtons.YesNoCancel)
                Case Is = DialogResult.Cancel
                    Exit Sub
                Case Is = DialogResult.Yes
                    BRegistrarDatos_Click(Me, Nothing)
            End Select
        End If

        ' Each Dispose has its own Try, so a table that was never loaded does not stop the others
        ' or the exit.
        Try
            Lista.Dispose()
        Catch
        End Try
        Try
            DTTBourse.Dispose()
        Catch
        End Try
        Try
            DTTCourtier.Dispose()
        Catch
        End Try
        Try
            DTTDevise.Dispose()
        Catch
        End Try
        End
    End Sub

    Private Sub FBase_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' BFin_Click ends the process with End unless the user cancels, so the next line is
        ' reached only on Cancel, and it keeps the form open.
        BFin_Click(Me, Nothing)
        e.Cancel = True
    End Sub

    Private Function PointVirgule(Valeur As String) As Single
        Try
            ' The other decimal mark is swapped for the culture's currency separator before
            ' conversion. Under a comma culture, 12.5 becomes 12,5 and converts to 12.5.
            If Application.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "," Then
                Return CSng(Valeur.Replace(".", ","))
            Else
                ' If conversion fails, the empty Catch falls through and the function returns
                ' Single's default, 0. Under a dot culture, 1,234.5 becomes 1.234.5, fails, and
                ' gives 0.
                Return CSng(Valeur.Replace(",", "."))
            End If
        Catch
        End Try
    End Function

    Private Sub BorrarDatos()
        ' BORRA LISTA
        Try
            ' The Try absorbs the Nothing list present before the first load.
            Lista.Clear()
            Lista.Dispose()
        Catch
        End Try
    End Sub

    Private Sub BorrarParametros()
        ' BORRA TABLA BOURSE
        Try
            DTTBourse.Clear()
            DTTBourse.Dispose()
        Catch
        End Try
        ' BORRA TABLA COURTIER
        Try
            DTTCourtier.Clear()
            DTTCourtier.Dispose()
        Catch
        End Try
        ' BORRA TABLA DEVISE
        Try
            DTTDevise.Clear()
            DTTDevise.Dispose()
        Catch
        End Try
    End Sub

    Private Sub BCargarDatos_Click(sender As Object, e As EventArgs) Handles BCargarDatos.Click
        ' An empty path field cancels the load before any table is touched.
        If TBFichDatos.Text = String.Empty Then Exit Sub
        ' A missing list file leaves the old list as it was, as ChargeParametres does with its files.
        If Not IO.File.Exists(NombreFicheroDatos) Then
            MessageBox.Show("Fichier de données " & NombreFicheroDatos & " non trouvé.", "Attention")
            BClearDGVSelection_Click(Me, Nothing)
            Exit Sub
        End If
        ' CARGAR FICHERO DE DATOS
        BorrarDatos()
        If IO.File.Exists(NombreFicheroDatos) Then
            ' As with the parameter files, a timestamped copy is made before each read.
            IO.File.Copy(NombreFicheroDatos, NombreFicheroDatos + IO.File.GetLastWriteTime(NombreFicheroDatos).ToString("_yyyy_MM_dd_HH_mm.TXT"), True)
        End If
        FichierALire = New StreamReader(NombreFicheroDatos, Encoding.Default)
        Lista = New DataTable
        LineaTMP = FichierALire.ReadLine
        DttTMP = LineaTMP.Split(SeparadorSplit)
        For ValLoop = 0 To DttTMP.Count - 1
            Lista.Columns.Add(DttTMP(ValLoop))
        Next ValLoop
        ' Each remaining line becomes one row of string values.
        While FichierALire.Peek <> -1
            LineaTMP = FichierALire.ReadLine
            DttTMP = LineaTMP.Split(SeparadorSplit)
            Lista.Rows.Add(DttTMP)
        End While
        FichierALire.Close()
        FichierALire.Dispose()

        ' CARGA PARAMETRES
        ChargeParametres()

        ' VISUALISA LISTA DE COMPRAS
        DGVLista.DataSource = Lista

        ' AcceptChanges comes after binding, so the loaded rows are the GetChanges baseline used
        ' by BFin_Click.
        ChargementComplet = True
        Lista.AcceptChanges()
        ExisteModif = False

        ' This indexes list columns 0 to 4 and, once the parameters have loaded, fee column 5. The
        ' list file needs at least five columns.
        AligneTousLesDGVEtTextBox()
    End Sub

    Private Sub AligneTousLesDGVEtTextBox()
        'DGVLista
        DGVLista.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGVLista.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGVLista.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGVLista.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGVLista.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The parameter grids have no columns when their files were missing at load.
        If Not DTTBourse Is Nothing Then
            'DGVFrFix
            DGVFrFix.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            DGVFrFix.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Column 5 means the fixed-fee file needs at least six columns.
            DGVFrFix.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'DGVFrVar
            DGVFrVar.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            'DGVDev
            DGVDev.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End If

        ' Il n'est pas permis d'ordonner la liste de courses par ordre alphabétique ou autre:
        ' cela réorganiserait les donnes dans la table entrainant la confusion dès l'utilisateur a
        ' essayé de comprendre ce que les données affichées signifient...
        For i = 0 To DGVLista.Columns.Count - 1
            DGVLista.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' Aligne les données dans les TextBox
        TBIndex.TextAlign = HorizontalAlignment.Right
        TBNom.TextAlign = HorizontalAlignment.Left
        TBDevise.TextAlign = HorizontalAlignment.Left
        TBSigle.TextAlign = HorizontalAlignment.Left
        TBBourse.TextAlign = HorizontalAlignment.Left
        TBCode.TextAlign = HorizontalAlignment.Left
        TBDateAch.TextAlign = HorizontalAlignment.Center
        TBValAch.TextAlign = HorizontalAlignment.Right
        TBK_Inf.TextAlign = HorizontalAlignment.Right
        TBK_Sup.TextAlign = HorizontalAlignment.Right
        TBValAct.TextAlign = HorizontalAlignment.Right
        TBDateAct.TextAlign = HorizontalAlignment.Center
        TBEtat.TextAlign = HorizontalAlignment.Right
        TBLimite.TextAlign = HorizontalAlignment.Right
        TBMin1An.TextAlign = HorizontalAlignment.Right
        TBMax1An.TextAlign = HorizontalAlignment.Right
        TBPrevAchNormal.TextAlign = HorizontalAlignment.Right
        TBPrevAchX.TextAlign = HorizontalAlignment.Right
        TBValPrec.TextAlign = HorizontalAlignment.Right
        TBValeur.TextAlign = HorizontalAlignment.Right
        TBQte.TextAlign = HorizontalAlignment.Right
        TBBourseEstimation.TextAlign = HorizontalAlignment.Left
        TBTotalTitreDev.TextAlign = HorizontalAlignment.Right
        TBTotalTitreEuro.TextAlign = HorizontalAlignment.Right
        TBTotalFrFixEuro.TextAlign = HorizontalAlignment.Right
        TBTotalFrFixDev.TextAlign = HorizontalAlignment.Right
        TBCoutChangeFrFix.TextAlign = HorizontalAlignment.Right
        TBCoutChangeTitre.TextAlign = HorizontalAlignment.Right
        TBCourtageTitreEuro.TextAlign = HorizontalAlignment.Right
        TBFraisSuppl.TextAlign = HorizontalAlignment.Right
        TBCoursDevFrFix.TextAlign = HorizontalAlignment.Right
        TBCoursDevTitre.TextAlign = HorizontalAlignment.Right
        TBTauxChange.TextAlign = HorizontalAlignment.Right
        TBTauxCourtage.TextAlign = HorizontalAlignment.Right
        TBNet.TextAlign = HorizontalAlignment.Right
        TBNetAch.TextAlign = HorizontalAlignment.Right
        TBProfit.TextAlign = HorizontalAlignment.Right
        TBenef.TextAlign = HorizontalAlignment.Right

        BClearDGVSelection_Click(Me, Nothing)
    End Sub

    Private Sub BRegistrarDatos_Click(sender As Object, e As EventArgs) Handles BRegistrarDatos.Click
        ' Lista is Nothing when no list file was found at load.
        If TBFichDatos.Text = String.Empty Or Lista Is Nothing Then Exit Sub
        ' AcceptChanges first drops rows deleted in the grid from Rows, since reading a deleted
        ' row's values would throw in the loop below. After this, GetChanges reports nothing even
        ' if the write that follows fails.
        Lista.AcceptChanges()
        ' False overwrites the whole file. Encoding.Default matches the encoding used to read it,
        ' so the text makes the round trip unchanged.
        FichierAEcrire = New StreamWriter(NombreFicheroDatos, False, Encoding.Default)
        LineaTMP = ""
        For ValLoop = 0 To Lista.Columns.Count - 1
            LineaTMP &= Lista.Columns(ValLoop).ColumnName & IIf(ValLoop < Lista.Columns.Count - 1, SeparadorSplit, "")
        Next ValLoop
        FichierAEcrire.WriteLine(LineaTMP)
        For ValLoopY = 0 To Lista.Rows.Count - 1
            LineaTMP = ""
            For ValLoopX = 0 To Lista.Columns.Count - 1
                ' Fields are written in column order, so the header and values line up as they
                ' were read.
                LineaTMP &= Lista.Rows(ValLoopY)(ValLoopX) & IIf(ValLoopX < Lista.Columns.Count - 1, SeparadorSplit, "")
            Next ValLoopX
            FichierAEcrire.WriteLine(LineaTMP)
        Next ValLoopY
        FichierAEcrire.Close()
        FichierAEcrire.Dispose()

        ' The list is written first and the parameter tables after, when their files were loaded.
        SauveParametre()
        ' The selection is cleared after both saves; SauveParametre also clears it when it writes.
        BClearDGVSelection_Click(Me, Nothing)
    End Sub

    Private Sub TBFichDatos_Click(sender As Object, e As EventArgs) Handles TBFichDatos.Click, LNombreFichDatos.Click
        ' The path is only chosen here; nothing is loaded until BCargarDatos_Click runs.
        TBFichDatos.Text = NombreFichero()
        NombreFicheroDatos = TBFichDatos.Text
    End Sub

    Private Function NombreFichero() As String
        Dim DialogoVentana As New OpenFileDialog
        Dim Resultado As String = String.Empty

        DialogoVentana.Title = "Datos"
        ' Mono matches the patterns case-sensitively, so the lower-case one lists Liste.csv there.
        DialogoVentana.Filter = "CSV|*.CSV;*.csv|TXT|*.TXT"
        ' CheckFileExists means an OK result always names an existing file.
        DialogoVentana.CheckFileExists = True
        DialogoVentana.InitialDirectory = Carpeta

        If DialogoVentana.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Resultado = DialogoVentana.FileName
        Else
            ' Cancel returns the current name, so the caller's assignment leaves both the text box
            ' and the field unchanged.
            Resultado = NombreFicheroDatos
        End If
        DialogoVentana.Dispose()

        Return Resultado
    End Function

End Class
