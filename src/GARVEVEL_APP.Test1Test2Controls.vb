' Declares, within the form class, the control fields for two groups whose names end in T2 and T1:
' check boxes, labels, buttons and a container with line shapes for T2, then a tab page, a chart,
' text boxes, check boxes and labels for T1. Stems such as CheckBox_Y_MajorGrid and Label_Mgr
' appear with both suffixes, and code written for one suffix never reaches its twin. Each field is
' Nothing until a control is assigned, and Friend makes it reachable from anywhere in the
' assembly.
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause on this field receive the control's events.
    ''' Assigning a new control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents CheckBox_Y_MajorGrid_T2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Numbered labels like this one carry no role in their name, so check their Text and position
    ''' before reusing or renaming them.
    ''' </summary>
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MinorGrid_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Mgr_T2 As System.Windows.Forms.Label
    Friend WithEvents Label_Isp_T2 As System.Windows.Forms.Label
    Friend WithEvents Label_Ito_T2 As System.Windows.Forms.Label
    Friend WithEvents Label_M_LEVEL_T2 As System.Windows.Forms.Label
    Friend WithEvents Label_Tburn_T2 As System.Windows.Forms.Label
    Friend WithEvents Label_Favg_T2 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label_Fmax_T2 As System.Windows.Forms.Label
    Friend WithEvents Label_CLASS_T2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_CHC_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHB_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHA_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CHT_T2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_RESET_T2 As System.Windows.Forms.Button
    Friend WithEvents Button_IMG_T2 As System.Windows.Forms.Button
    Friend WithEvents Button_OPEN_T2 As System.Windows.Forms.Button
    Friend WithEvents Button_PLOT_T2 As System.Windows.Forms.Button
    ''' <summary>
    ''' In the PowerPacks library a LineShape is drawn only while its parent is a ShapeContainer, so
    ''' LineShape7 through LineShape12 render only once placed in a container such as this one.
    ''' </summary>
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape12 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape11 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape10 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape9 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    ''' <summary>
    ''' A TabPage appears only after it is added to a TabControl, and declaring the T1 fields below
    ''' it does not by itself put them on the page.
    ''' </summary>
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A DataVisualization Chart draws only the Series it holds, each tied to one of its
    ''' ChartAreas, so an empty chart shows no plot.
    ''' </summary>
    Friend WithEvents Chart_T1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents CheckBox_INCREMENTAL_T1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WAIVER_T1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox's Text is always a String and may be empty, so any number read from these boxes
    ''' needs parsing and handling of empty or invalid input first.
    ''' </summary>
    Friend WithEvents TextBox_STEADY_STATE_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INCREMENTS_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_WAIVER_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymax_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ymin_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_NOTES_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_T_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_C_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_B_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_COEF_A_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MGR_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TRIG_PORT_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_N_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TEST_NAME_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmax_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Xmin_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_INPUT_T1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_OUTPUT_T1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A CheckBox raises CheckedChanged whenever Checked changes, including changes made from code,
    ''' so its handlers also run when other code sets it.
    ''' </summary>
    Friend WithEvents CheckBox_X_MajorGrid_T1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_X_MinorGrid_T1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_TFmax_T1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MajorGrid_T1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Y_MinorGrid_T1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Mgr_T1 As System.Windows.Forms.Label
End Class
