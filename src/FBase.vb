' Declares a Windows Forms window whose constructor builds its controls, and which keeps fields
' for a folder path, a stream reader and writer, the names of five CSV files, a semicolon
' separator and several DataTables.
Imports System.IO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls InitializeComponent so the form's controls exist before the constructor returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

    End Sub

    Private Carpeta As String
    Private FichierALire As StreamReader
    Private FichierAEcrire As StreamWriter
    Private NombreFicheroDatos As String = "Liste.csv"
    Private NombreFicherParamFrFix As String = "ParamFrFix.csv"
    Private NombreFicherParamFrVar As String = "ParamFrVar.csv"
    Private NombreFicherParamDev As String = "ParamDev.csv"
    Private NombreFicherParamProg As String = "ParamProg.csv"
    Private LineaTMP As String
    ''' <summary>
    ''' The separator is a Char array because String.Split accepts that form, so the line "a;b;c"
    ''' splits into three fields.
    ''' </summary>
    Private SeparadorSplit() As Char = {";"c}
    Private DttTMP As String()
    Private DTTParam As DataTable
    Private Lista As DataTable
    Private IndexActuel As Int32
    Private DTTBourse As DataTable
    Private DTTCourtier As DataTable
    Private DTTDevise As DataTable
    Private ChargementComplet As Boolean
    Private ExisteModif As Boolean

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

End Class
