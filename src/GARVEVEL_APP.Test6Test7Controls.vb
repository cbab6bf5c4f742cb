' Declares the form's references to two groups of controls, distinguished by the suffixes T7 and
' T6. The groups contain check boxes, text boxes, labels, buttons, line shapes, a tab page and a
' chart. Every field is declared WithEvents, so handlers elsewhere in the class can bind to these
' controls with Handles clauses. The file creates no objects, so each field stays Nothing until
' something assigns it.
Imports System.IO.Ports

Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because the field is WithEvents, assigning a new CheckBox to it detaches any Handles-bound
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents CheckBox_WAIVER_T7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each TextBox exposes its content only as a String through Text, so numeric use of these
    ''' values requires parsing that can fail on empty or malformed input.
    ''' </summary>
    Friend WithEvents TextBox_STEADY_STATE_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INCREMENTS_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_WAIVER_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymax_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymin_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_NOTES_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_T_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_C_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_B_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_A_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MGR_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TRIG_PORT_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_N_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_NAME_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmax_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmin_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INPUT_T7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OUTPUT_T7 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_X_MajorGrid_T7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_X_MinorGrid_T7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_TFmax_T7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MajorGrid_T7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MinorGrid_T7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Mgr_T7 As System.Windows.Forms.Label
    Friend WithEvents Label_Isp_T7 As System.Windows.Forms.Label
    Friend WithEvents Label_Ito_T7 As System.Windows.Forms.Label
    Friend WithEvents Label_M_LEVEL_T7 As System.Windows.Forms.Label
    Friend WithEvents Label_Tburn_T7 As System.Windows.Forms.Label
    Friend WithEvents Label_Favg_T7 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label_Fmax_T7 As System.Windows.Forms.Label
    Friend WithEvents Label_CLASS_T7 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_CHC_T7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHB_T7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHA_T7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHT_T7 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These four buttons raise Click only after they are assigned and placed on a visible
    ''' container.
    ''' </summary>
    Friend WithEvents Button_RESET_T7 As System.Windows.Forms.Button
    Friend WithEvents Button_IMG_T7 As System.Windows.Forms.Button
    Friend WithEvents Button_OPEN_T7 As System.Windows.Forms.Button
    Friend WithEvents Button_PLOT_T7 As System.Windows.Forms.Button
    ''' <summary>
    ''' A LineShape is drawn only when its Parent is a ShapeContainer, and the ShapeContainer must
    ''' itself be hosted by a form or container control.
    ''' </summary>
    Friend WithEvents ShapeContainer8 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape42 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape41 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape40 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape39 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape38 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape37 As Microsoft.VisualBasic.PowerPacks.LineShape
    ''' <summary>
    ''' A TabPage shows its child controls only after it is added to a TabControl's TabPages
    ''' collection.
    ''' </summary>
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The Chart draws only what is placed in its Series collection, and each series must refer to
    ''' a ChartArea defined in the chart's ChartAreas collection.
    ''' </summary>
    Friend WithEvents Chart_T6 As System.Windows.Forms.DataVisualization.Charting.Chart
    ''' <summary>
    ''' The T6 fields follow the T7 naming pattern, so code serving both groups must choose fields
    ''' by suffix.
    ''' </summary>
    Friend WithEvents CheckBox_INCREMENTAL_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WAIVER_T6 As System.Windows.Forms.CheckBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TextBox_STEADY_STATE_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INCREMENTS_T6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_WAIVER_T6 As System.Windows.Forms.TextBox
End Class
