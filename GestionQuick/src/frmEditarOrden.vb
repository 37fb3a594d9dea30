' Declares the designer-managed part of a Windows Forms form: the control fields it holds
' (including a serial port), its form-level state, its constructor and its disposal logic. The
' constructor runs InitializeComponent. Dispose releases the components container only on an
' explicit dispose, then always hands off to the base Form. The state fields start at their
' defaults: zero, False, or Nothing for myDataset.
Imports ClasesGestionQuick
Imports ClasesConexionGestionQuick
Imports Microsoft.Win32
Imports System.Data.Odbc
Imports System.Object
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEditarOrden
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only when disposing is True, meaning Dispose was called
        ' explicitly; on the finalizer path other managed objects may already be gone. A Nothing
        ' container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, after the components, so the Form still releases its
        ' own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtIDNroAnterior As System.Windows.Forms.TextBox
    Friend WithEvents cboHerramientasModelosAnterior As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtnro_factura_anterior As System.Windows.Forms.TextBox
    Friend WithEvents btnABMCasasVentasAnterior As System.Windows.Forms.Button
    Friend WithEvents dtfec_compra_anterior As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtnro_serie_anterior As System.Windows.Forms.TextBox
    Friend WithEvents btnABMHerramientasModelosAnterior As System.Windows.Forms.Button
    Friend WithEvents cboCasasVentasAnterior As System.Windows.Forms.ComboBox
    Friend WithEvents lblNumeroAnterior As System.Windows.Forms.Label
    Friend WithEvents dtfec_presupuestado_orden As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents dtfec_reparado_orden As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents cboTipoHerramienta As System.Windows.Forms.ComboBox
    Friend WithEvents txtfec_fab_herramienta As System.Windows.Forms.TextBox
    Friend WithEvents nudSenia As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents cboPrioridad As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label

    ''' <summary>
    ''' Being Public, idOrden can be set by code outside the form; until then it holds 0.
    ''' </summary>
    Public idOrden As Long
    ''' <summary>
    ''' myDataset starts as Nothing, unlike the two item datasets created with New below, so it
    ''' needs an assignment before any member access.
    ''' </summary>
    Dim myDataset As DataSet
    Dim myDatasetItemsPresup As New DataSet
    Dim myDatasetItems As New DataSet
    ''' <summary>
    ''' i and j live at class level, so every method of the form shares the same counters.
    ''' </summary>
    Private i, j As Integer
    ''' <summary>
    ''' Each of these Boolean flags starts False when the form is created.
    ''' </summary>
    Private clientesLlenos As Boolean = False
    Private strMensaje As String
    Private accesoriosLlenos As Boolean = False
    Private herramientasModeloLlenas As Boolean = False
    Private accesoriosCheckeados As Boolean = False
    Private idOrdenEstadoActual As Long
    Private idHerramientaActual As Long

    Private hayCambios As Boolean = False

    Private cargoTodo As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first so the WithEvents control fields are set before anything else
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
