' Declares the fields of one part of the partial class CellTypeDlg, a Windows Forms dialog that
' holds input controls and a few references to FarPoint Spread objects. The control fields are
' grouped by name prefix (ct_pct_, ct_sld_, ct_mul_, ct_prg_, ct_num_). Every control field is
' Friend WithEvents, so handlers in other parts of this class can bind to its events with Handles
' clauses, and other code in the same assembly can reach it. The four Private fields at the end
' keep non-control state that only this class can touch. Option Strict On rules out implicit
' narrowing conversions and late binding throughout the class.
Option Strict On
Option Explicit On

Imports FarPoint.Win.Spread
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win


Partial Public Class CellTypeDlg
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NumericUpDown values are Decimal, so under Option Strict each read into an Integer or other
    ''' numeric property needs an explicit conversion.
    ''' </summary>
    Friend WithEvents ct_pct_SpinDecimalIncrement As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_pct_SpinIntegerIncrement As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A ComboBox returns its SelectedItem as Object, so a cast is required before the value can be
    ''' used as a specific type.
    ''' </summary>
    Friend WithEvents ct_pct_StringTrimming As System.Windows.Forms.ComboBox
    Friend WithEvents ct_pct_AcceptsArrowKeys As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' In the ct_sld_ group, each name ending in Select is a Button, and the same name without that
    ''' ending is a Label or PictureBox.
    ''' </summary>
    Friend WithEvents ct_sld_KnobTransparencyColor As System.Windows.Forms.Label
    Friend WithEvents ct_sld_KnobTransparencyColorSelect As System.Windows.Forms.Button
    Friend WithEvents ct_sld_TrackImage As System.Windows.Forms.PictureBox
    Friend WithEvents ct_sld_TrackImageSelect As System.Windows.Forms.Button
    Friend WithEvents ct_sld_TrackTransparencyColor As System.Windows.Forms.Label
    Friend WithEvents ct_sld_TrackTransparencyColorSelect As System.Windows.Forms.Button
    Friend WithEvents ct_sld_TrackAlignHorz As System.Windows.Forms.ComboBox
    Friend WithEvents ct_sld_TrackAlignVert As System.Windows.Forms.ComboBox
    Friend WithEvents ct_sld_TrackStyle As System.Windows.Forms.ComboBox
    Friend WithEvents ct_sld_KnobAlignVert As System.Windows.Forms.ComboBox
    Friend WithEvents ct_sld_KnobStyle As System.Windows.Forms.ComboBox
    Friend WithEvents ct_sld_ChangeOnFocus As System.Windows.Forms.CheckBox
    Friend WithEvents ct_sld_KnobWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_sld_TrackWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_sld_TickSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_sld_TrackColorSelect As System.Windows.Forms.Button
    Friend WithEvents ct_sld_KnobImage As System.Windows.Forms.PictureBox
    Friend WithEvents ct_sld_KnobImageSelect As System.Windows.Forms.Button
    Friend WithEvents ct_sld_KnobAlignHorz As System.Windows.Forms.ComboBox
    Friend WithEvents ct_sld_MaximumValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_sld_MinimumValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_sld_KnobColor As System.Windows.Forms.Label
    Friend WithEvents ct_sld_KnobColorSelect As System.Windows.Forms.Button
    Friend WithEvents ct_sld_TrackColor As System.Windows.Forms.Label
    ''' <summary>
    ''' The ct_mul_ group has four PictureBox and Button pairs, for the False, FalsePressed, True
    ''' and TruePressed names, plus one alignment ComboBox.
    ''' </summary>
    Friend WithEvents ct_mul_PictureFalse As System.Windows.Forms.PictureBox
    Friend WithEvents ct_mul_PictureFalseSelect As System.Windows.Forms.Button
    Friend WithEvents ct_mul_PictureFalsePressed As System.Windows.Forms.PictureBox
    Friend WithEvents ct_mul_PictureFalsePressedSelect As System.Windows.Forms.Button
    Friend WithEvents ct_mul_PictureTrue As System.Windows.Forms.PictureBox
    Friend WithEvents ct_mul_PictureTrueSelect As System.Windows.Forms.Button
    Friend WithEvents ct_mul_PictureTruePressed As System.Windows.Forms.PictureBox
    Friend WithEvents ct_mul_PictureTruePressedSelect As System.Windows.Forms.Button
    Friend WithEvents ct_mul_TextAlign As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The ct_prg_ group has three NumericUpDown fields and two Label and Button pairs.
    ''' </summary>
    Friend WithEvents ct_prg_Value As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_prg_MaximumValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_prg_MinimumValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_prg_FillColor As System.Windows.Forms.Label
    Friend WithEvents ct_prg_FillColorSelect As System.Windows.Forms.Button
    Friend WithEvents ct_prg_FillTextColor As System.Windows.Forms.Label
    Friend WithEvents ct_prg_FillTextColorSelect As System.Windows.Forms.Button
    Friend WithEvents ct_num_DecimalIncrement As System.Windows.Forms.NumericUpDown
    Friend WithEvents ct_sld_KnobImageLabel As System.Windows.Forms.Label
    Friend WithEvents ct_TabTrack As System.Windows.Forms.TabPage
    Friend WithEvents ct_sld_TrackStyleLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_GBOrientation As System.Windows.Forms.GroupBox
    Friend WithEvents ct_sld_KnobWidthLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_TrackWidthLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_TrackAlignVertLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_TickSpacingLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_KnobColorLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_TrackAlignHorzLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_TrackColorLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_TrackImageLabel As System.Windows.Forms.Label
    Friend WithEvents ct_sld_TrackTransparencyColorLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' This reference is Private, so only code inside CellTypeDlg can assign or read it.
    ''' </summary>
    Private theControl As FpSpread
    ''' <summary>
    ''' Typed as the base Control class, so it can hold any kind of control, and type-specific
    ''' members need a cast first.
    ''' </summary>
    Private clickedOn As System.Windows.Forms.Control
    ''' <summary>
    ''' Typed as the ICellType interface, so it can store any cell type class that implements that
    ''' interface.
    ''' </summary>
    Private initialCellType As FarPoint.Win.Spread.CellType.ICellType
    Private components As System.ComponentModel.IContainer

End Class
