' Declares part of a Windows Forms window: its designer-built controls, fields for a connection
' string, a data set, a view manager and an Administracion object, and process-tracking state. The
' constructor must run InitializeComponent before any control field is used. Dispose releases the
' component container before the base form cleans up.
Imports BasedeDatos.dbConexion
Imports BasedeDatos.Administracion
Imports BasedeDatos.ClsMovtos.DBJuridico.DBEmpresa
Imports System.Data.SqlServerCe
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports Microsoft.Synchronization.Data.SqlServerCe
Imports Microsoft.Synchronization.Data.Server

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdConfiguraE As System.Windows.Forms.Button
    Friend WithEvents cmbSistemaE As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUsuarioE As System.Windows.Forms.ComboBox
    Friend WithEvents txtIdEmprGrupo As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtIdEmprGrupoA As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblSucursalGpo As System.Windows.Forms.Label
    Friend WithEvents chkSiSucursalesA As System.Windows.Forms.CheckBox
    Friend WithEvents chkSiSucursales As System.Windows.Forms.CheckBox
    Friend WithEvents chkSiSucursalesEmp As System.Windows.Forms.CheckBox

    Dim conexion As String

    Private resultview As DataViewManager

    ''' <summary>
    ''' Field initializers run before the constructor body, so this object exists before the
    ''' controls are built.
    ''' </summary>
    Dim objAdministracion As Administracion = New Administracion
    Dim objDataSet As DataSet

    Dim chkValue As Boolean

    ''' <summary>
    ''' These process fields start as Nothing, Nothing and False until assigned.
    ''' </summary>
    Dim proc As Process
    Dim processes() As Process
    Dim blnProcesoActivado As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Disposal happens only on an explicit Dispose call, not during finalization, and only
            ' when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still releases its resources if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
