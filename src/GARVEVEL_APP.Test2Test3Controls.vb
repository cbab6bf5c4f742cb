' Declares the WinForms controls for one tab region of the form as fields of this partial class:
' grid check boxes, value labels, channel check boxes, action buttons, PowerPacks line shapes, a
' tab page, a chart and the text boxes for its settings. Every field is Friend WithEvents, so any
' handler in the class written with a Handles clause on one of these names is bound to whatever
' control the field holds at the time. Fields ending in _T3 and _T2 form two parallel groups.
Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form
#Region "TAB_4"

    ''' <summary>
    ''' A WithEvents field is Nothing until a control is assigned to it. Assigning a different
    ''' control later moves its Handles-bound handlers from the old control to the new one, so
    ''' replacing a control at runtime keeps its events wired.
    ''' </summary>
    Friend WithEvents CheckBox_X_MajorGrid_T3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_X_MinorGrid_T3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_TFmax_T3 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MajorGrid_T3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MinorGrid_T3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Mgr_T3 As System.Windows.Forms.Label
    Friend WithEvents Label_Isp_T3 As System.Windows.Forms.Label
    Friend WithEvents Label_Ito_T3 As System.Windows.Forms.Label
    Friend WithEvents Label_M_LEVEL_T3 As System.Windows.Forms.Label
    Friend WithEvents Label_Tburn_T3 As System.Windows.Forms.Label
    Friend WithEvents Label_Favg_T3 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label_Fmax_T3 As System.Windows.Forms.Label
    Friend WithEvents Label_CLASS_T3 As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires whenever Checked changes, including when code sets it, so a handler on
    ''' these four boxes also runs during any programmatic reset of their state.
    ''' </summary>
    Friend WithEvents CheckBox_CHC_T3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHB_T3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHA_T3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHT_T3 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_RESET_T3 As System.Windows.Forms.Button
    Friend WithEvents Button_IMG_T3 As System.Windows.Forms.Button
    Friend WithEvents Button_OPEN_T3 As System.Windows.Forms.Button
    Friend WithEvents Button_PLOT_T3 As System.Windows.Forms.Button
    ''' <summary>
    ''' PowerPacks line shapes are drawn only while they belong to a ShapeContainer's Shapes
    ''' collection. The container is itself a control that hosts them.
    ''' </summary>
    Friend WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape18 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape17 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape16 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape15 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape14 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape13 As Microsoft.VisualBasic.PowerPacks.LineShape
    ''' <summary>
    ''' A TabPage shows only the controls placed in its Controls collection.
    ''' </summary>
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A Chart draws nothing until its ChartAreas and Series collections hold entries.
    ''' </summary>
    Friend WithEvents Chart_T2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents CheckBox_INCREMENTAL_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WAIVER_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String. Using any of these boxes as a number, such as the axis
    ''' limits or coefficients, needs a conversion that copes with empty or non-numeric text.
    ''' </summary>
    Friend WithEvents TextBox_STEADY_STATE_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INCREMENTS_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_WAIVER_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymax_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymin_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_NOTES_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_T_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_C_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_B_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_A_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MGR_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TRIG_PORT_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_N_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_NAME_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmax_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmin_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INPUT_T2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OUTPUT_T2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These grid check boxes pair with the _T3 set above, one major and one minor box per axis.
    ''' </summary>
    Friend WithEvents CheckBox_X_MajorGrid_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_X_MinorGrid_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_TFmax_T2 As System.Windows.Forms.Label
#End Region

End Class
