' Declares the Frmdeck form's fields: event-bound references to a print document, menu items, a
' numeric up-down, labels, a rich text box and grid text columns, plus private fields of string,
' integer, date and Boolean state.
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frmdeck
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets methods of this class attach to the object's events through Handles
    ''' clauses, and assigning a new object to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents TSMKontakteWebsite As ToolStripMenuItem
    Friend WithEvents NeuEinlesenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents UPDBis As NumericUpDown
    Friend WithEvents LBLbisMonat As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents RTBSonst As RichTextBox
    ''' <summary>
    ''' Holding each grid column in its own field lets code reach a column by name rather than by
    ''' its position in the grid.
    ''' </summary>
    Friend WithEvents ind As DataGridViewTextBoxColumn
    Friend WithEvents namex As DataGridViewTextBoxColumn
    Friend WithEvents zusatzx As DataGridViewTextBoxColumn
    Friend WithEvents strx As DataGridViewTextBoxColumn
    Friend WithEvents ortx As DataGridViewTextBoxColumn
    Friend WithEvents tel1x As DataGridViewTextBoxColumn
    Friend WithEvents tel2x As DataGridViewTextBoxColumn
    Friend WithEvents tel3x As DataGridViewTextBoxColumn
    Friend WithEvents faxx As DataGridViewTextBoxColumn
    Friend WithEvents bankx As DataGridViewTextBoxColumn
    Friend WithEvents blzx As DataGridViewTextBoxColumn
    Friend WithEvents ktox As DataGridViewTextBoxColumn
    Friend WithEvents anspx As DataGridViewTextBoxColumn
    Friend WithEvents emailx As DataGridViewTextBoxColumn
    Friend WithEvents webx As DataGridViewTextBoxColumn
    Friend WithEvents son1x As DataGridViewTextBoxColumn
    Friend WithEvents gebx As DataGridViewTextBoxColumn
    Friend WithEvents autogebx As DataGridViewTextBoxColumn
    Friend WithEvents ltztaktux As DataGridViewTextBoxColumn
    Friend WithEvents intervallx As DataGridViewTextBoxColumn
    Friend WithEvents listenindexx As DataGridViewTextBoxColumn
    Friend WithEvents uhrzeitx As DataGridViewTextBoxColumn
    Friend WithEvents ibanx As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents LBLHinweis As Label

#Region "var"
    ''' <summary>
    ''' Class-level Dim fields are Private and start at their type defaults until assigned: Nothing
    ''' for strings, 0 for integers, False for Booleans and Date.MinValue for dates.
    ''' </summary>
    Dim ClpbText As String
    Dim merkCheck As Integer
    Dim Interv As String
    Dim datum As Date
    Dim Bezeichnung As String
    Dim Endtag As String

    Dim sortDatum As Date
    Dim neueListe As Boolean
    Dim Start As Boolean
    Dim GebMerkIndex As Integer
    Dim GebAktualisiert As Boolean

#End Region

    ''' <summary>
    ''' These four integers likewise start at 0, so reading any of them before it is assigned yields
    ''' 0.
    ''' </summary>
    Dim maxWidth As Integer
    Dim maxHeight As Integer
    Dim startY As Integer
    Dim startX As Integer
End Class
