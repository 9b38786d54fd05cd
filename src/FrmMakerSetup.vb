' Declares the controls and private state of a Windows Forms form: a five-row grid of labels for
' quick-mode numbers, Aw values and coefficients, line-type labels for the quick and stability
' modes, buttons and dialogs for loading and saving files and cells, and paired arrays of
' AwAdjust_t and AwAdjustCoefs_t for each mode.
Option Strict On
Option Explicit On

Imports CALRORIX.modUserType

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMakerSetup
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The a-coefficient and Aw labels run from 1 to 5, lining up with LblQuickNo1 to LblQuickNo5,
    ''' while the b column has one label, b1, beside its title.
    ''' </summary>
    Friend WithEvents LblQuickCoefs_b1 As Label
    Friend WithEvents LblQuickCoefs_a5 As Label
    Friend WithEvents LblQuickCoefs_a4 As Label
    Friend WithEvents LblQuickCoefs_a3 As Label
    Friend WithEvents LblQuickCoefs_a2 As Label
    Friend WithEvents LblQuickCoefs_a1 As Label
    Friend WithEvents LblQuickAw5 As Label
    Friend WithEvents LblQuickAw4 As Label
    Friend WithEvents LblQuickAw3 As Label
    Friend WithEvents LblQuickAw2 As Label
    Friend WithEvents LblQuickAw1 As Label
    Friend WithEvents LblQuickNoTitle As Label
    Friend WithEvents LblQuickCoefs_aTitle As Label
    Friend WithEvents LblQuickAwTitle As Label
    Friend WithEvents LblQuickNo1 As Label
    Friend WithEvents LblQuickNo2 As Label
    Friend WithEvents LblQuickCoefs_bTitle As Label
    Friend WithEvents LblQuickNo3 As Label
    Friend WithEvents LblQuickNo4 As Label
    Friend WithEvents LblQuickNo5 As Label
    Friend WithEvents BtnFileSave As Button
    Friend WithEvents BtnCellSave As Button
    Friend WithEvents BtnCellLoad As Button
    Friend WithEvents BtnFileLoad As Button
    Friend WithEvents LblStabilityLineType As Label
    Friend WithEvents LblStabilityLineTypeTitle As Label
    Friend WithEvents LblQuickLineType As Label
    Friend WithEvents LblQuickLineTypeTitle As Label
    ''' <summary>
    ''' Declared WithEvents like the buttons, so Handles clauses in this class can respond to their
    ''' events.
    ''' </summary>
    Friend WithEvents DlgFileLoad As OpenFileDialog
    Friend WithEvents DlgFileSave As SaveFileDialog
    ''' <summary>
    ''' Each mode has its own calculation button, in step with the separate QuickMode and
    ''' StabilityMode arrays.
    ''' </summary>
    Friend WithEvents BtnAdjValueCalc_StabilityMode As Button
    Friend WithEvents BtnAdjValueCalc_QuickMode As Button

    Private myFormLoadFlag As Boolean

    Private myUsbDeviceCount As Integer

    ' ■30R042 2019 04 10
    Private QuickMode() As AwAdjust_t
    ''' <summary>
    ''' Like QuickMode just above, this array is sized when the form loads.
    ''' </summary>
    Private QuickModeCoefs() As AwAdjustCoefs_t

    ''' <summary>
    ''' StabilityMode and StabilityModeCoefs are declared without bounds and sized when the form
    ''' loads.
    ''' </summary>
    Private StabilityMode() As AwAdjust_t
    ''' <summary>
    ''' Each mode keeps two parallel arrays, one of AwAdjust_t entries and one of AwAdjustCoefs_t
    ''' entries.
    ''' </summary>
    Private StabilityModeCoefs() As AwAdjustCoefs_t

    ''' <summary>
    ''' Line types are held as plain integers, one for the quick mode and one for the stability
    ''' mode.
    ''' </summary>
    Private CellQuickLineType As Integer
    Private CellStabilityLineType As Integer

    Private myCellDataLoadFlag As Boolean
    ' ■30R042 2019 04 10

End Class
