' Declares part of a Windows Forms window: its control fields, a block of public string fields,
' some counters, a constructor and disposal. The constructor builds the controls first, and
' Dispose releases the component container before the base form cleans up.
Imports System.CodeDom
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.CallType
Imports System
Imports System.Type
Imports System.Environment
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
  Inherits System.Windows.Forms.Form

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  ''' <summary>
  ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a field
  ''' moves those handlers to it.
  ''' </summary>
  Friend WithEvents degree As TextBox
  Friend WithEvents Tilt As TextBox
  Friend WithEvents Label20 As Label
  Friend WithEvents TabPage10 As TabPage
  Friend WithEvents ListView7 As ListView
  Friend WithEvents ColumnHeader12 As ColumnHeader
  Friend WithEvents ColumnHeader13 As ColumnHeader
  Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
  Friend WithEvents IDÄndernToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents ColumnHeader14 As ColumnHeader
  Friend WithEvents ColumnHeader15 As ColumnHeader
  Friend WithEvents MengeÄndernToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents TabPage11 As TabPage
  Friend WithEvents Label21 As Label
  Friend WithEvents TrackBar1 As TrackBar
  Friend WithEvents Label22 As Label
  Friend WithEvents Label23 As Label
  Friend WithEvents cc As TextBox
  Friend WithEvents FrachtIDsToolStripMenuItem As ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem9 As ToolStripSeparator
  Friend WithEvents Label24 As Label
  Friend WithEvents LID As ToolStripStatusLabel
  Friend WithEvents ToolStripStatusLabel5 As ToolStripStatusLabel

  Public Cancled As Integer = 0
  ''' <summary>
  ''' Holds Nothing until assigned, and as Array it accepts any element type or rank.
  ''' </summary>
  Public IML As Array
  Dim anzi As Integer = 0
  Dim imga As Integer = 0
  ''' <summary>
  ''' Each of these strings is Nothing until some code assigns it.
  ''' </summary>
  Public Satz103 As String
  Public Satz104 As String
  Public Satz105 As String
  Public Satz106 As String
  Public Satz107 As String
  Public Satz108 As String
  Public Satz109 As String
  Public Satz110 As String
  Public Satz111 As String
  Public Satz112 As String
  Public Satz113 As String
  Public Satz114 As String
  Public Satz115 As String
  Public Satz116 As String
  Public Satz117 As String
  Public Satz118 As String
  Public Satz119 As String
  Public Satz120 As String
  Public Satz121 As String
  Public Satz122 As String
  Public Satz123 As String
  Public Satz124 As String
  Public Satz125 As String
  Public Satz126 As String
  Public Satz127 As String
  Public Satz143 As String

  ''' <summary>
  ''' InitializeComponent must run first so the control fields exist before any other code uses
  ''' them.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
  End Sub

  'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      ' The container is released only on an explicit dispose call, not during finalization, and
      ' only if one was created.
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      ' In Finally, so the base form is disposed even when releasing the container throws.
      MyBase.Dispose(disposing)
    End Try
  End Sub
End Class
