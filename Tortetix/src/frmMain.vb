' Declares part of a Windows Forms main window: one string field, the designer's component
' container, and a set of tool-strip menu items and separators. Each menu field is declared
' WithEvents, so Handles clauses on this partial class can attach click handlers. Assigning a
' different object to a field moves those handlers to the new object.
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A Dim field at class level is Private and starts as Nothing; nothing in this part assigns
    ''' it.
    ''' </summary>
    Dim sDownloadZipPath As String

    ''' <summary>
    ''' Designer-owned container for non-visual components; Private, so only this class reaches it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend exposes these controls across the assembly; suffixed names such as
    ''' TSMIReceiptTablecheques1 are distinct fields with separate events.
    ''' </summary>
    Friend WithEvents TSMIReceiptchequessettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMIReceiptTablecheques As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIReceiptTablecheques1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMISettingsReceiptChequesTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSMISettingsReceiptChequesTable1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMICostCenter1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIClearReceiptCheques2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIClearReceiptCheques22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIDeletedReceiptChequesTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIDeletedReceiptChequesTable1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIImportReceiptFromExce As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIPayReceiptCheques1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIPayReceiptCheques As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMIReceiptVoucher As System.Windows.Forms.ToolStripMenuItem

End Class
