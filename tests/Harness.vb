<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts FBase as the program does, from a temp folder holding a copy of the shipped Datos, and
''' answers its message boxes in turn from Answers (OK when none is queued).
''' </summary>
Module Harness
    Public Const Header As String = "Titre;Sigle;Bourse;Code;Etat;ValAch;DateAch;VMin;VMax;K_Inf;K_Sup;DateAct;ValAct;LimiteInf;B_Act;PrvAchN;Min1An;Max1An;PrvAchX;Devise"
    ' Alpha (-1) buys at 60, extra level 66; Beta (1), Gamma (2), Delta (0) and Epsilon (3, in USD) are held.
    Public ReadOnly Rows As String() = {
        "Alpha;ALP;Euronext;A1;-1;100,000;01/01/2026;100,000;100,000;-10;20;01/01/2026;100,000;90,00;0,0%;60,00;50,00;150,00;66,00;EUR",
        "Beta;BET;Euronext;B1;1;100,000;01/01/2026;95,000;110,000;-10;20;01/01/2026;105,000;90,00;5,0%;0,00;0,00;0,00;0,00;EUR",
        "Gamma;GAM;Euronext;C1;2;100,000;01/01/2026;100,000;130,000;-10;20;01/01/2026;130,000;117,00;30,0%;0,00;0,00;0,00;0,00;EUR",
        "Delta;DEL;Euronext;D1;0;100,000;01/01/2026;100,000;100,000;-10;20;01/01/2026;100,000;90,00;0,0%;0,00;0,00;0,00;0,00;EUR",
        "Epsilon;EPS;Euronext;E1;3;100,000;01/01/2026;80,000;100,000;-10;20;01/01/2026;85,000;77,00;-15,0%;0,00;0,00;0,00;0,00;USD"}
    ' A DialogResult answers a message box; a String is typed as the file name of a file dialog.
    Public Answers As New Queue(Of Object)
    Public Shown As Integer
    Public Folder As String
    Private WithEvents Ticker As Timer
    Private Answered As Form

    Function Open(Optional Skip As String = Nothing) As FBase
        Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(Folder, "Datos"))
        For Each F In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Datos"), "*.csv")
            If Path.GetFileName(F) <> Skip Then File.Copy(F, Data(Path.GetFileName(F)))
        Next
        If Skip <> "Liste.csv" Then File.WriteAllLines(Data("Liste.csv"), {Header}.Concat(Rows))
        File.AppendAllText(Data("ParamDev.csv"), "USD;1,1" & vbLf)
        File.AppendAllText(Data("ParamFrVar.csv"), "Autre;1;1" & vbLf)
        Environment.CurrentDirectory = Folder
        Answers.Clear()
        Shown = 0
        ' A WinForms timer runs in the message loop of the thread that starts it, so it is made here.
        Ticker = New Timer With {.Interval = 20}
        Ticker.Start()
        Dim Form As New FBase
        Form.Show()
        Return Form
    End Function

    Function Data(Name As String) As String
        Return Path.Combine(Folder, "Datos", Name)
    End Function

    ' Raises an event that has no PerformClick through the control's protected On... method, or
    ' passes a key to its protected key handling.
    Sub Raise(Target As Control, Name As String, Args As Object)
        Target.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ' A mouse-down on a grid's cell, as a user's click makes it current.
    Sub Press(Grid As DataGridView, Column As Integer, Row As Integer)
        Dim Spot = Grid.GetCellDisplayRectangle(Column, Row, False)
        Raise(Grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, Spot.X + 3, Spot.Y + 3, 0))
    End Sub

    ' Types in the grid's current cell, then presses Key through the grid's own key handling.
    Sub Type(Grid As DataGridView, Text As String, Pressed As Keys)
        Grid.BeginEdit(True)
        Grid.EditingControl.Text = Text
        Raise(Grid, "ProcessDialogKey", Pressed)
    End Sub

    Sub Pick(Form As FBase, Row As Integer)
        Raise(Form.DGVLista, "OnCellClick", New DataGridViewCellEventArgs(0, Row))
    End Sub

    Sub Key(Form As FBase, Pressed As Keys)
        Raise(Form.TBValAct, "OnKeyUp", New KeyEventArgs(Pressed))
    End Sub

    Function Cell(Form As FBase, Row As Integer, Column As String) As String
        Return CStr(Form.DGVLista.Rows(Row).Cells(Column).Value)
    End Function

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If TypeOf Box Is FBase OrElse Not Box.Modal OrElse Box Is Answered Then Continue For
            Answered = Box
            Shown += 1
            Dim Answer As Object = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            If TypeOf Answer Is String Then
                Box.ActiveControl.Text = Answer
                CType(Box.AcceptButton, Button).PerformClick()
            Else
                Box.DialogResult = Answer
            End If
        Next
    End Sub
End Module
