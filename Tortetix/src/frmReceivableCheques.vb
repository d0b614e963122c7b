' Declares, for a designer-generated partial Windows Forms class, the form's toolbar, input, panel
' and label controls together with plain state fields. No member here runs code, so every field
' starts at its type's default (Nothing, False or 0) until it is assigned.
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReceivableCheques
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are declared WithEvents, so any Handles clause on them follows reassignment: assigning
    ''' a new control detaches handlers from the old one and attaches them to the new one.
    ''' </summary>
    Friend WithEvents TSBPrintMulti As System.Windows.Forms.ToolStripButton
    Friend WithEvents CkBDate As System.Windows.Forms.CheckBox
    Friend WithEvents txtDate1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPrinted As System.Windows.Forms.Label
    Friend WithEvents PanelPrinted As System.Windows.Forms.Panel
    Friend WithEvents PanelBook As System.Windows.Forms.Panel
    Friend WithEvents lblBook As System.Windows.Forms.Label
    Friend WithEvents lblweight As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btntpcc As System.Windows.Forms.Button
    Friend WithEvents btnCostCenter As System.Windows.Forms.Button
    Friend WithEvents txtCostCenter As System.Windows.Forms.TextBox
    Friend WithEvents lblCostCenter As System.Windows.Forms.Label
    Friend WithEvents btnClientName As System.Windows.Forms.Button
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents cmbkeeping As System.Windows.Forms.ComboBox
    Friend WithEvents lblkeeping As System.Windows.Forms.Label

    Private BAdd As Boolean
    Private sNotes As String
    ''' <summary>
    ''' Unlike the Private fields, these Public fields can be assigned from outside the form, for
    ''' example before it is shown.
    ''' </summary>
    Public bFromTaxDeclTables As Boolean
    Public iID As Integer
    Private iBankID As Integer
    Private Xpos As Integer
    Private ypos As Integer
    Private chequeiamge As Image
    Private currentlang As String    'Language Option

    ''' <summary>
    ''' Both Control references start as Nothing, and the Point starts as Point.Empty, which is (0,
    ''' 0).
    ''' </summary>
    Private activeControl1 As Control
    Private activeControl2 As Control
    Private previousLocation As Point
    Private bfirst As Boolean

    Private DisplacementV_L As Integer
    Private DisplacementH_L As Integer

End Class
