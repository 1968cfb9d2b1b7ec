' Declares a settings form's controls as Friend WithEvents members of a designer-generated partial
' class, grouped by panel: four plate-pass check boxes, a gate-down combo box, and two restriction
' and two auto-pass time windows, each window being a check box with start and end time pickers.
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports MySql.Data.MySqlClient
Imports Basler.Pylon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSystem_Settings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets other code in the same assembly reach each control, and WithEvents lets
    ''' Handles clauses wire that control's events to methods of this class.
    ''' </summary>
    Friend WithEvents panPlatePass01 As Panel
    Friend WithEvents chkPlatePass0104 As CheckBox
    Friend WithEvents chkPlatePass0103 As CheckBox
    Friend WithEvents chkPlatePass0102 As CheckBox
    Friend WithEvents chkPlatePass0101 As CheckBox
    Friend WithEvents labPlatePass01 As Label
    Friend WithEvents panPlatePass As Panel
    Friend WithEvents labPlatePass As Label
    Friend WithEvents panTerminal As Panel
    Friend WithEvents labTerminal As Label
    Friend WithEvents labCameraExposureRaw As Label
    Friend WithEvents labCameraGainRaw As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents panGateDown As Panel
    Friend WithEvents labGateDown As Label
    Friend WithEvents cboGateDown As ComboBox
    Friend WithEvents panGateOption3 As Panel
    Friend WithEvents labAutoPassETime2 As Label
    Friend WithEvents labAutoPassETime1 As Label
    ''' <summary>
    ''' Each auto-pass window pairs its check box with a start and an end picker sharing its number
    ''' suffix, so the pickers for a window are found by that suffix.
    ''' </summary>
    Friend WithEvents chkAutoPassTime2 As CheckBox
    Friend WithEvents dtpAutoPassSTime2 As DateTimePicker
    Friend WithEvents chkAutoPassTime1 As CheckBox
    Friend WithEvents dtpAutoPassSTime1 As DateTimePicker
    Friend WithEvents dtpAutoPassETime2 As DateTimePicker
    Friend WithEvents chkAutoPassRetail As CheckBox
    Friend WithEvents chkAutoPassFailed As CheckBox
    Friend WithEvents labAutoPassSTime2 As Label
    Friend WithEvents dtpAutoPassETime1 As DateTimePicker
    Friend WithEvents labAutoPassSTime1 As Label
    Friend WithEvents panGateOption2 As Panel
    Friend WithEvents labRestrictETime2 As Label
    Friend WithEvents labRestrictETime1 As Label
    ''' <summary>
    ''' The restriction windows follow the same pattern as the auto-pass windows, with a check box
    ''' per window and start and end pickers numbered 1 and 2.
    ''' </summary>
    Friend WithEvents chkRestrictTime2 As CheckBox
    Friend WithEvents dtpRestrictSTime2 As DateTimePicker
    Friend WithEvents chkRestrictTime1 As CheckBox
    Friend WithEvents dtpRestrictSTime1 As DateTimePicker
    Friend WithEvents dtpRestrictETime2 As DateTimePicker
    Friend WithEvents labRestrictSTime2 As Label
    Friend WithEvents dtpRestrictETime1 As DateTimePicker
    Friend WithEvents labRestrictSTime1 As Label
    Friend WithEvents panGateOption1 As Panel
    Friend WithEvents chkRestrictPass1 As CheckBox
    Friend WithEvents labRestrictPass As Label
    Friend WithEvents chkRestrictPass2 As CheckBox
    Friend WithEvents labRestrictTime As Label

    ''' <summary>
    ''' These are ordinary private fields rather than WithEvents controls, so no Handles clause can
    ''' attach to them.
    ''' </summary>
    Private SectionName As String
    Private lbShow As Boolean
    Private FolderBrowser As FolderBrowserDialog

End Class
