' Declares the main window's controls as Friend WithEvents fields, so that Handles clauses can
' bind event handlers to its labels, check boxes, link labels, context menus and timers. The
' constructor builds those controls through InitializeComponent. Dispose releases the shared
' components container before the base form cleans up.
Imports System.Windows.Forms

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents rbFF As RadioButton
    Friend WithEvents lbFF As ListBox
    Friend WithEvents lOpt As Label
    Friend WithEvents lLoad As Label
    Friend WithEvents cbAPE As CheckBox
    Friend WithEvents cbCDA As CheckBox
    Friend WithEvents cbReal As CheckBox
    Friend WithEvents cbAIFF As CheckBox
    Friend WithEvents cbMIDI As CheckBox
    Friend WithEvents cbOGG As CheckBox
    Friend WithEvents cbFLAC As CheckBox
    Friend WithEvents llSelFF As LinkLabel
    Friend WithEvents llSelDrives As LinkLabel
    Friend WithEvents llTypesManager As LinkLabel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lLang As Label
    Friend WithEvents cmsLangs As ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents tsmiTrans As ToolStripMenuItem
    Friend WithEvents tsmiNew As ToolStripMenuItem
    Friend WithEvents llResetRes As LinkLabel
    Friend WithEvents llResetTypes As LinkLabel
    Friend WithEvents pProgress As Panel
    Friend WithEvents lProgText As Label
    Friend WithEvents tBg As Timer
    Friend WithEvents tsmiRecommend As ToolStripMenuItem
    Friend WithEvents cmsThemes As ContextMenuStrip
    Friend WithEvents tsmiBlue As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents tsmiGray As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents tsmiEggplant As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents tsmi139Mail As ToolStripMenuItem
    Friend WithEvents lHideShow As Label
    Friend WithEvents lBorder As Label
    Friend WithEvents tDS As Timer
    Friend WithEvents tLK As Timer
    Friend WithEvents tCU As Timer
    Friend WithEvents tsmiVFS As ToolStripMenuItem
    Friend WithEvents tsmiVCU As ToolStripMenuItem
    Friend WithEvents llClsFF As LinkLabel
    Friend WithEvents tsmiCust As ToolStripMenuItem
    Friend WithEvents tsmiEdit As ToolStripMenuItem

    ''' <summary>
    ''' Until assigned, a Date field holds the default Date value, midnight of January 1 in year 1,
    ''' and the counter starts at zero for each new form.
    ''' </summary>
    Dim _startTime As Date
    Dim _seconds As Long = 0

    ''' <summary>
    ''' InitializeComponent must run first so that every WithEvents field is set before any handler
    ''' or other code touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's cleanup still runs if disposing the
        ' container throws.
        Try
            ' When disposing is False, managed components are skipped. The Nothing check covers a
            ' form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
