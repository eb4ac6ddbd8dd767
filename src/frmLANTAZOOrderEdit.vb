' Declares the fields of an order-editing Windows Form and holds its constructor and Dispose
' override. The WithEvents fields hold buttons, a grid, group boxes, labels, a tab page and a menu
' item. Beside them sit the order, customer, UPC, item and barcode objects, loading and changed
' flags, selected-item fields, and two helper forms. Field initializers run on construction before
' InitializeComponent, so the settings object and both helper forms must be ready first. Dispose
' releases the component container only on explicit disposal.
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports Opticon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLANTAZOOrderEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind through Handles clauses, and Friend exposes these controls to
    ''' other code in the assembly.
    ''' </summary>
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnSort As System.Windows.Forms.Button
    Friend WithEvents grpDC As System.Windows.Forms.GroupBox
    Friend WithEvents lblDCUser As System.Windows.Forms.Label
    Friend WithEvents lblDCSite As System.Windows.Forms.Label
    Friend WithEvents btnDC As System.Windows.Forms.Button
    Friend WithEvents grpCompany As System.Windows.Forms.GroupBox
    Friend WithEvents lblCompanySite As System.Windows.Forms.Label
    Friend WithEvents btnPortal As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnDORefresh As System.Windows.Forms.Button
    Friend WithEvents dgDO As System.Windows.Forms.DataGridView
    Friend WithEvents EditAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDOHistory As System.Windows.Forms.Button
    Friend WithEvents btnHotList As System.Windows.Forms.Button
    Friend WithEvents btnHistory As System.Windows.Forms.Button

#Region " Variable definitions - constants "

    ''' <summary>
    ''' All four start as empty strings rather than Nothing, so string operations on them never meet
    ''' a null reference.
    ''' </summary>
    Dim mstrError As String = ""
    Dim mstrMessage As String = ""
    Dim mstrOrdNum As String = ""
    Dim mstrFilename As String = ""

#End Region

#Region " Variable definitions - objects "

    ''' <summary>
    ''' Has no New, so it stays Nothing until assigned, while the collections below are created with
    ''' the form.
    ''' </summary>
    Public mobjOrder As clsLANTAZOOrder
    Private mobjAllCustomers As New clsLANTAZOCustomers
    Private mobjCustomers As New clsLANTAZOCustomers
    Private mobjCustomer As New clsLANTAZOCustomer
    Private mobjUPCs As New clsLANTAZOUpcs
    Private mobjUPC As New clsLANTAZOUpc
    Public mobjItems As New clsLANTAZOItems
    ''' <summary>
    ''' Has no New and stays Nothing until assigned.
    ''' </summary>
    Public mobjItem As clsLANTAZOItem
    Public mobjSelItems As New clsLANTAZOSelItems
    Private mclsBarCodes As clsSELTAVOBarcodes

#End Region

#Region " Variable definitions - other "

    Private mintItemNotFound As Integer = 0
    ''' <summary>
    ''' Starts True, so the form begins in its loading state.
    ''' </summary>
    Public mblnLoading As Boolean = True
    Public mblnChanged As Boolean = False
    Private mblnAlreadyLoaded As Boolean = False
    ''' <summary>
    ''' A 10-key form and a customer history form are built with each instance of this form, before
    ''' InitializeComponent runs.
    ''' </summary>
    Private frm10Key As New frmLANTAZO10key
    Public str10KeyResult As String = ""
    Private frmCustHistory As New frmLANTAZOCustHistory

#End Region

#Region " Variable definitions - labels / system / company sites / default company and dc user "

    ''' <summary>
    ''' Field initializers run before InitializeComponent in the constructor, so
    ''' modLANTAZOGlobals.objSettings must already be loaded when this form is created. These three
    ''' strings are built once per form instance, so later changes to the settings are not picked up
    ''' by an open form.
    ''' </summary>
    Private strCompanySite As String = "http://" & modLANTAZOGlobals.objSettings.strCompanySite
    Private strDCSite As String = "http://" & modLANTAZOGlobals.objSettings.strDCSite
    Private strDCUser As String = "User: " & modLANTAZOGlobals.objSettings.strDCUser

#End Region

#Region " Variable definitions - route / PO / message "

    ''' <summary>
    ''' Header text and integer length are paired per column: Route with 6, PO with 22, Message with
    ''' 22.
    ''' </summary>
    Private mstrRouteHeader As String = "Route"
    Private mintRouteLength As Integer = 6
    Private mstrPOHeader As String = "PO"
    Private mintPOLength As Integer = 22
    Private mstrMsgHeader As String = "Message"
    Private mintMsgLength As Integer = 22

#End Region

#Region " Variable definitions - selected item values "

    Private mstrSelItemNo As String = ""
    Private mstrSelUnit As String = ""
    ''' <summary>
    ''' Row and column start at -1, below any zero-based grid index.
    ''' </summary>
    Private mintSelItemRow As Integer = -1
    Private mintSelItemCol As Integer = -1
    Private mblnAlreadyInGrid As Boolean = False
    Private mintItemIndex As Integer = -1

#End Region

#Region " Variable definitions - for scanners "

    Private mblnFirstMessage As Boolean = False

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' A false disposing value means a finalizer call, so managed components are left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is always disposed, even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
