' Designer partial of a Windows Forms form that declares its child controls and the form-wide
' state its other parts use. The state covers ROM bytes and path, per-level data, pattern tables,
' palettes, edit flags and the last object selection. Dispose releases the designer's component
' container before handing off to the base form.
Option Strict On
Option Explicit On
Option Infer Off
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class formMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events with Handles clauses, and assigning a
    ''' new control to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents pnlLevel As System.Windows.Forms.Panel
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents picTile As System.Windows.Forms.PictureBox
    Friend WithEvents picSelected As System.Windows.Forms.PictureBox
    Friend WithEvents tip As System.Windows.Forms.ToolTip
    Friend WithEvents picLevel As System.Windows.Forms.PictureBox
    Friend WithEvents grpLevel As System.Windows.Forms.GroupBox
    Friend WithEvents picObject As PictureBox
    Friend WithEvents grpPalette As GroupBox
    Friend WithEvents lblHelipad1 As Label
    Friend WithEvents lblSprite As Label
    Friend WithEvents lblBG As Label
    ''' <summary>
    ''' Sixteen sprite boxes, suffixed 00 through 0F in hexadecimal, each declared separately rather
    ''' than as an array.
    ''' </summary>
    Friend WithEvents picSprite0F As PictureBox
    Friend WithEvents picSprite0E As PictureBox
    Friend WithEvents picSprite0D As PictureBox
    Friend WithEvents picSprite0C As PictureBox
    Friend WithEvents picSprite0B As PictureBox
    Friend WithEvents picSprite0A As PictureBox
    Friend WithEvents picSprite09 As PictureBox
    Friend WithEvents picSprite08 As PictureBox
    Friend WithEvents picSprite07 As PictureBox
    Friend WithEvents picSprite06 As PictureBox
    Friend WithEvents picSprite05 As PictureBox
    Friend WithEvents picSprite04 As PictureBox
    Friend WithEvents picSprite03 As PictureBox
    Friend WithEvents picSprite02 As PictureBox
    Friend WithEvents picSprite01 As PictureBox
    Friend WithEvents picSprite00 As PictureBox
    ''' <summary>
    ''' Seventeen background boxes, 00 through 10; 04 and 10 are declared after the rest, which does
    ''' not affect their use.
    ''' </summary>
    Friend WithEvents picBG0F As PictureBox
    Friend WithEvents picBG0E As PictureBox
    Friend WithEvents picBG0D As PictureBox
    Friend WithEvents picBG0C As PictureBox
    Friend WithEvents picBG0B As PictureBox
    Friend WithEvents picBG0A As PictureBox
    Friend WithEvents picBG09 As PictureBox
    Friend WithEvents picBG08 As PictureBox
    Friend WithEvents picBG07 As PictureBox
    Friend WithEvents picBG06 As PictureBox
    Friend WithEvents picBG05 As PictureBox
    Friend WithEvents picBG03 As PictureBox
    Friend WithEvents picBG02 As PictureBox
    Friend WithEvents picBG01 As PictureBox
    Friend WithEvents picBG00 As PictureBox
    Friend WithEvents picBG10 As PictureBox
    Friend WithEvents picBG04 As PictureBox
    ''' <summary>
    ''' Six level buttons, typed as clsRadioButton, while maradLevel below holds RadioButton
    ''' references.
    ''' </summary>
    Friend WithEvents radLevel6 As clsRadioButton
    Friend WithEvents radLevel5 As clsRadioButton
    Friend WithEvents radLevel4 As clsRadioButton
    Friend WithEvents radLevel3 As clsRadioButton
    Friend WithEvents radLevel2 As clsRadioButton
    Friend WithEvents radLevel1 As clsRadioButton
    Friend WithEvents tlpsubMain As TableLayoutPanel
    Friend WithEvents tlpTileAndObject As TableLayoutPanel
    Friend WithEvents lblHelipad3 As Label
    Friend WithEvents lblSpawnsAtBottom As Label
    Friend WithEvents chkGrayLines As CheckBox

    Private mstrROMFilePath As String 'Path to ROM
    Private mabytFileData() As Byte 'File data
    Private maintScreenHeaderAddressData(,) As Integer '2D Array to locate the screen header addresses for each level
    Private maLevelData() As LevelStruct
    Private maPatternTable() As PatternTableStruct
    Private maF2PatternTable() As PatternTableStruct
    ''' <summary>
    ''' Two-dimensional flag grid kept next to the F2 pattern table; its bounds are set elsewhere.
    ''' </summary>
    Private mabolF2Tiles(,) As Boolean
    Private mbolMouseDown As Boolean
    Private maradLevel() As RadioButton 'Array for collecting the 6 radio buttons together to accessing the "current" one 
    Private mgfxLevel As Graphics
    Private mgfxObject As Graphics
    Private maPaletteData() As PaletteStruct 'Array containing the palette data
    Private maHelipadPaletteData() As HelipadStruct 'Array containing the Helipad palette data
    Private maF2PaletteData() As F2PaletteStruct
    Private mbolNotSaved As Boolean 'Has the file been saved? True=No, False=Yes
    ''' <summary>
    ''' Together with mrectLastObjectSelected, records where the previous object pick was made.
    ''' </summary>
    Private mintLastObjectLocationInLevel As Integer
    Private mrectLastObjectSelected As Rectangle

    ''' <summary>
    ''' Keeps the debugger from stepping into this generated method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs even if disposing the components
        ' throws.
        Try
            ' AndAlso skips the container when it is Nothing; when disposing is False (finalizer
            ' path), managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
