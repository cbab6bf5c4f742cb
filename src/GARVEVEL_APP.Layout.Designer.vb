' The form's layout: every tab and control that the code reads, writes or handles, in the designer's
' style. The chart areas and series carry the names that the code looks them up by.
Partial Class GARVEVEL_APP

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea12 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea14 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series19 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series20 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series21 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series22 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series23 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series24 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series26 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series27 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series28 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series29 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series30 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series31 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series32 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series33 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series34 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series35 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series36 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series37 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series38 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series39 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series40 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series41 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series42 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series43 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series44 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series45 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series46 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series47 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series48 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series49 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series50 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series51 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series52 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series53 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series54 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series55 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series56 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series57 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series58 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series59 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series60 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series61 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series62 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series63 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series64 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series65 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series66 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series67 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series68 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series69 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Button_GLCD_THRUST_STAND = New System.Windows.Forms.Button()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPort = New System.Windows.Forms.ComboBox()
        Me.cmbBaud = New System.Windows.Forms.ComboBox()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnDisconnect = New System.Windows.Forms.Button()
        Me.RadioButton_DL_Data = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Real_Time = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Off_Line = New System.Windows.Forms.RadioButton()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Button_Plot = New System.Windows.Forms.Button()
        Me.Button_Open = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Button_Clear_Input_output = New System.Windows.Forms.Button()
        Me.Button_Reset = New System.Windows.Forms.Button()
        Me.Button_Image = New System.Windows.Forms.Button()
        Me.CheckBox_CHA = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.TextBox_Test_Number = New System.Windows.Forms.TextBox()
        Me.TextBox_Mgr = New System.Windows.Forms.TextBox()
        Me.TextBox_Tiggering_port = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_CoefA = New System.Windows.Forms.TextBox()
        Me.TextBox_CoefB = New System.Windows.Forms.TextBox()
        Me.TextBox_CoefC = New System.Windows.Forms.TextBox()
        Me.TextBox_CoefT = New System.Windows.Forms.TextBox()
        Me.Label_Xmin = New System.Windows.Forms.Label()
        Me.TextBox_Xmin = New System.Windows.Forms.TextBox()
        Me.Label_Xmax = New System.Windows.Forms.Label()
        Me.TextBox_Xmax = New System.Windows.Forms.TextBox()
        Me.Label_Ymin = New System.Windows.Forms.Label()
        Me.TextBox_Ymin = New System.Windows.Forms.TextBox()
        Me.Label_Ymax = New System.Windows.Forms.Label()
        Me.TextBox_Ymax = New System.Windows.Forms.TextBox()
        Me.CheckBox_waiver = New System.Windows.Forms.CheckBox()
        Me.TextBox_waiver = New System.Windows.Forms.TextBox()
        Me.CheckBox_incremental = New System.Windows.Forms.CheckBox()
        Me.TextBox_increments = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_steady_state = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid = New System.Windows.Forms.CheckBox()
        Me.TextBox_Notes = New System.Windows.Forms.TextBox()
        Me.TextBox_Input = New System.Windows.Forms.TextBox()
        Me.TextBox_Output = New System.Windows.Forms.TextBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_R1 = New System.Windows.Forms.Label()
        Me.Label_R5 = New System.Windows.Forms.Label()
        Me.Label_R9 = New System.Windows.Forms.Label()
        Me.Label_R2 = New System.Windows.Forms.Label()
        Me.Label_R6 = New System.Windows.Forms.Label()
        Me.Label_R10 = New System.Windows.Forms.Label()
        Me.Label_R3 = New System.Windows.Forms.Label()
        Me.Label_R7 = New System.Windows.Forms.Label()
        Me.Label_R11 = New System.Windows.Forms.Label()
        Me.Button_OPEN_T1 = New System.Windows.Forms.Button()
        Me.Button_PLOT_T1 = New System.Windows.Forms.Button()
        Me.Button_RESET_T1 = New System.Windows.Forms.Button()
        Me.Button_IMG_T1 = New System.Windows.Forms.Button()
        Me.Button_ENG_T1 = New System.Windows.Forms.Button()
        Me.CheckBox_CHA_T1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB_T1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC_T1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT_T1 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_TEST_NAME_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_TEST_N_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_MGR_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_TRIG_PORT_T1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_COEF_A_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_B_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_C_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_T_T1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Xmax_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymin_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymax_T1 = New System.Windows.Forms.TextBox()
        Me.CheckBox_WAIVER_T1 = New System.Windows.Forms.CheckBox()
        Me.TextBox_WAIVER_T1 = New System.Windows.Forms.TextBox()
        Me.CheckBox_INCREMENTAL_T1 = New System.Windows.Forms.CheckBox()
        Me.TextBox_INCREMENTS_T1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_STEADY_STATE_T1 = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid_T1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid_T1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid_T1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid_T1 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox_NOTES_T1 = New System.Windows.Forms.TextBox()
        Me.Label_Fmax_T1 = New System.Windows.Forms.Label()
        Me.Label_TFmax_T1 = New System.Windows.Forms.Label()
        Me.Label_Favg_T1 = New System.Windows.Forms.Label()
        Me.Label_Tburn_T1 = New System.Windows.Forms.Label()
        Me.Label_Isp_T1 = New System.Windows.Forms.Label()
        Me.Label_Ito_T1 = New System.Windows.Forms.Label()
        Me.Label_Mgr_T1 = New System.Windows.Forms.Label()
        Me.Label_CLASS_T1 = New System.Windows.Forms.Label()
        Me.Label_M_LEVEL_T1 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT_T1 = New System.Windows.Forms.TextBox()
        Me.TextBox_OUTPUT_T1 = New System.Windows.Forms.TextBox()
        Me.Chart_T1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_OPEN_T2 = New System.Windows.Forms.Button()
        Me.Button_PLOT_T2 = New System.Windows.Forms.Button()
        Me.Button_RESET_T2 = New System.Windows.Forms.Button()
        Me.Button_IMG_T2 = New System.Windows.Forms.Button()
        Me.Button_ENG_T2 = New System.Windows.Forms.Button()
        Me.CheckBox_CHA_T2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB_T2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC_T2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT_T2 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox_TEST_NAME_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_TEST_N_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_MGR_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_TRIG_PORT_T2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox_COEF_A_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_B_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_C_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_T_T2 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Xmax_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymin_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymax_T2 = New System.Windows.Forms.TextBox()
        Me.CheckBox_WAIVER_T2 = New System.Windows.Forms.CheckBox()
        Me.TextBox_WAIVER_T2 = New System.Windows.Forms.TextBox()
        Me.CheckBox_INCREMENTAL_T2 = New System.Windows.Forms.CheckBox()
        Me.TextBox_INCREMENTS_T2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_STEADY_STATE_T2 = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid_T2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid_T2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid_T2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid_T2 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox_NOTES_T2 = New System.Windows.Forms.TextBox()
        Me.Label_Fmax_T2 = New System.Windows.Forms.Label()
        Me.Label_TFmax_T2 = New System.Windows.Forms.Label()
        Me.Label_Favg_T2 = New System.Windows.Forms.Label()
        Me.Label_Tburn_T2 = New System.Windows.Forms.Label()
        Me.Label_Isp_T2 = New System.Windows.Forms.Label()
        Me.Label_Ito_T2 = New System.Windows.Forms.Label()
        Me.Label_Mgr_T2 = New System.Windows.Forms.Label()
        Me.Label_CLASS_T2 = New System.Windows.Forms.Label()
        Me.Label_M_LEVEL_T2 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT_T2 = New System.Windows.Forms.TextBox()
        Me.TextBox_OUTPUT_T2 = New System.Windows.Forms.TextBox()
        Me.Chart_T2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_OPEN_T3 = New System.Windows.Forms.Button()
        Me.Button_PLOT_T3 = New System.Windows.Forms.Button()
        Me.Button_RESET_T3 = New System.Windows.Forms.Button()
        Me.Button_IMG_T3 = New System.Windows.Forms.Button()
        Me.Button_ENG_T3 = New System.Windows.Forms.Button()
        Me.CheckBox_CHA_T3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB_T3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC_T3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT_T3 = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox_TEST_NAME_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_TEST_N_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_MGR_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_TRIG_PORT_T3 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox_COEF_A_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_B_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_C_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_T_T3 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Xmax_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymin_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymax_T3 = New System.Windows.Forms.TextBox()
        Me.CheckBox_WAIVER_T3 = New System.Windows.Forms.CheckBox()
        Me.TextBox_WAIVER_T3 = New System.Windows.Forms.TextBox()
        Me.CheckBox_INCREMENTAL_T3 = New System.Windows.Forms.CheckBox()
        Me.TextBox_INCREMENTS_T3 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox_STEADY_STATE_T3 = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid_T3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid_T3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid_T3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid_T3 = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox_NOTES_T3 = New System.Windows.Forms.TextBox()
        Me.Label_Fmax_T3 = New System.Windows.Forms.Label()
        Me.Label_TFmax_T3 = New System.Windows.Forms.Label()
        Me.Label_Favg_T3 = New System.Windows.Forms.Label()
        Me.Label_Tburn_T3 = New System.Windows.Forms.Label()
        Me.Label_Isp_T3 = New System.Windows.Forms.Label()
        Me.Label_Ito_T3 = New System.Windows.Forms.Label()
        Me.Label_Mgr_T3 = New System.Windows.Forms.Label()
        Me.Label_CLASS_T3 = New System.Windows.Forms.Label()
        Me.Label_M_LEVEL_T3 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT_T3 = New System.Windows.Forms.TextBox()
        Me.TextBox_OUTPUT_T3 = New System.Windows.Forms.TextBox()
        Me.Chart_T3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_OPEN_T4 = New System.Windows.Forms.Button()
        Me.Button_PLOT_T4 = New System.Windows.Forms.Button()
        Me.Button_RESET_T4 = New System.Windows.Forms.Button()
        Me.Button_IMG_T4 = New System.Windows.Forms.Button()
        Me.Button_ENG_T4 = New System.Windows.Forms.Button()
        Me.CheckBox_CHA_T4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB_T4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC_T4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT_T4 = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TextBox_TEST_NAME_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_TEST_N_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_MGR_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_TRIG_PORT_T4 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBox_COEF_A_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_B_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_C_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_T_T4 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_Xmax_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymin_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymax_T4 = New System.Windows.Forms.TextBox()
        Me.CheckBox_WAIVER_T4 = New System.Windows.Forms.CheckBox()
        Me.TextBox_WAIVER_T4 = New System.Windows.Forms.TextBox()
        Me.CheckBox_INCREMENTAL_T4 = New System.Windows.Forms.CheckBox()
        Me.TextBox_INCREMENTS_T4 = New System.Windows.Forms.TextBox()
        Me.Label_STEADY_STATE_T4 = New System.Windows.Forms.Label()
        Me.TextBox_STEADY_STATE_T4 = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid_T4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid_T4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid_T4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid_T4 = New System.Windows.Forms.CheckBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TextBox_NOTES_T4 = New System.Windows.Forms.TextBox()
        Me.Label_Fmax_T4 = New System.Windows.Forms.Label()
        Me.Label_TFmax_T4 = New System.Windows.Forms.Label()
        Me.Label_Favg_T4 = New System.Windows.Forms.Label()
        Me.Label_Tburn_T4 = New System.Windows.Forms.Label()
        Me.Label_Isp_T4 = New System.Windows.Forms.Label()
        Me.Label_Ito_T4 = New System.Windows.Forms.Label()
        Me.Label_Mgr_T4 = New System.Windows.Forms.Label()
        Me.Label_CLASS_T4 = New System.Windows.Forms.Label()
        Me.Label_M_LEVEL_T4 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT_T4 = New System.Windows.Forms.TextBox()
        Me.TextBox_OUTPUT_T4 = New System.Windows.Forms.TextBox()
        Me.Chart_T4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_OPEN_T5 = New System.Windows.Forms.Button()
        Me.Button_PLOT_T5 = New System.Windows.Forms.Button()
        Me.Button_RESET_T5 = New System.Windows.Forms.Button()
        Me.Button_IMG_T5 = New System.Windows.Forms.Button()
        Me.Button_ENG_T5 = New System.Windows.Forms.Button()
        Me.CheckBox_CHA_T5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB_T5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC_T5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT_T5 = New System.Windows.Forms.CheckBox()
        Me.Label_NAME_T5 = New System.Windows.Forms.Label()
        Me.TextBox_TEST_NAME_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_TEST_N_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_MGR_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_TRIG_PORT_T5 = New System.Windows.Forms.TextBox()
        Me.Label_COEF_T5 = New System.Windows.Forms.Label()
        Me.TextBox_COEF_A_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_B_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_C_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_T_T5 = New System.Windows.Forms.TextBox()
        Me.Label_X_Y_T5 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_Xmax_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymin_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymax_T5 = New System.Windows.Forms.TextBox()
        Me.CheckBox_WAIVER_T5 = New System.Windows.Forms.CheckBox()
        Me.TextBox_WAIVER_T5 = New System.Windows.Forms.TextBox()
        Me.CheckBox_INCREMENTAL_T5 = New System.Windows.Forms.CheckBox()
        Me.TextBox_INCREMENTS_T5 = New System.Windows.Forms.TextBox()
        Me.Label_STEADY_STATE_T5 = New System.Windows.Forms.Label()
        Me.TextBox_STEADY_STATE_T5 = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid_T5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid_T5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid_T5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid_T5 = New System.Windows.Forms.CheckBox()
        Me.Label_NOTES_T5 = New System.Windows.Forms.Label()
        Me.TextBox_NOTES_T5 = New System.Windows.Forms.TextBox()
        Me.Label_Fmax_T5 = New System.Windows.Forms.Label()
        Me.Label_TFmax_T5 = New System.Windows.Forms.Label()
        Me.Label_Favg_T5 = New System.Windows.Forms.Label()
        Me.Label_Tburn_T5 = New System.Windows.Forms.Label()
        Me.Label_Isp_T5 = New System.Windows.Forms.Label()
        Me.Label_Ito_T5 = New System.Windows.Forms.Label()
        Me.Label_Mgr_T5 = New System.Windows.Forms.Label()
        Me.Label_CLASS_T5 = New System.Windows.Forms.Label()
        Me.Label_M_LEVEL_T5 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT_T5 = New System.Windows.Forms.TextBox()
        Me.TextBox_OUTPUT_T5 = New System.Windows.Forms.TextBox()
        Me.Chart_T5 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_OPEN_T6 = New System.Windows.Forms.Button()
        Me.Button_PLOT_T6 = New System.Windows.Forms.Button()
        Me.Button_RESET_T6 = New System.Windows.Forms.Button()
        Me.Button_IMG_T6 = New System.Windows.Forms.Button()
        Me.Button_ENG_T6 = New System.Windows.Forms.Button()
        Me.CheckBox_CHA_T6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB_T6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC_T6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT_T6 = New System.Windows.Forms.CheckBox()
        Me.Label_NAME_T6 = New System.Windows.Forms.Label()
        Me.TextBox_TEST_NAME_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_TEST_N_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_MGR_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_TRIG_PORT_T6 = New System.Windows.Forms.TextBox()
        Me.Label_COEF_T6 = New System.Windows.Forms.Label()
        Me.TextBox_COEF_A_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_B_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_C_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_T_T6 = New System.Windows.Forms.TextBox()
        Me.Label_X_Y_T6 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_Xmax_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymin_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymax_T6 = New System.Windows.Forms.TextBox()
        Me.CheckBox_WAIVER_T6 = New System.Windows.Forms.CheckBox()
        Me.TextBox_WAIVER_T6 = New System.Windows.Forms.TextBox()
        Me.CheckBox_INCREMENTAL_T6 = New System.Windows.Forms.CheckBox()
        Me.TextBox_INCREMENTS_T6 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.TextBox_STEADY_STATE_T6 = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid_T6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid_T6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid_T6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid_T6 = New System.Windows.Forms.CheckBox()
        Me.Label_NOTES_T6 = New System.Windows.Forms.Label()
        Me.TextBox_NOTES_T6 = New System.Windows.Forms.TextBox()
        Me.Label_Fmax_T6 = New System.Windows.Forms.Label()
        Me.Label_TFmax_T6 = New System.Windows.Forms.Label()
        Me.Label_Favg_T6 = New System.Windows.Forms.Label()
        Me.Label_Tburn_T6 = New System.Windows.Forms.Label()
        Me.Label_Isp_T6 = New System.Windows.Forms.Label()
        Me.Label_Ito_T6 = New System.Windows.Forms.Label()
        Me.Label_Mgr_T6 = New System.Windows.Forms.Label()
        Me.Label_CLASS_T6 = New System.Windows.Forms.Label()
        Me.Label_M_LEVEL_T6 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT_T6 = New System.Windows.Forms.TextBox()
        Me.TextBox_OUTPUT_T6 = New System.Windows.Forms.TextBox()
        Me.Chart_T6 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_OPEN_T7 = New System.Windows.Forms.Button()
        Me.Button_PLOT_T7 = New System.Windows.Forms.Button()
        Me.Button_RESET_T7 = New System.Windows.Forms.Button()
        Me.Button_IMG_T7 = New System.Windows.Forms.Button()
        Me.Button_ENG_T7 = New System.Windows.Forms.Button()
        Me.CheckBox_CHA_T7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB_T7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC_T7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT_T7 = New System.Windows.Forms.CheckBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.TextBox_TEST_NAME_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_TEST_N_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_MGR_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_TRIG_PORT_T7 = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.TextBox_COEF_A_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_B_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_C_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_T_T7 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_Xmax_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymin_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymax_T7 = New System.Windows.Forms.TextBox()
        Me.CheckBox_WAIVER_T7 = New System.Windows.Forms.CheckBox()
        Me.TextBox_WAIVER_T7 = New System.Windows.Forms.TextBox()
        Me.CheckBox_INCREMENTAL_T7 = New System.Windows.Forms.CheckBox()
        Me.TextBox_INCREMENTS_T7 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.TextBox_STEADY_STATE_T7 = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid_T7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid_T7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid_T7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid_T7 = New System.Windows.Forms.CheckBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.TextBox_NOTES_T7 = New System.Windows.Forms.TextBox()
        Me.Label_Fmax_T7 = New System.Windows.Forms.Label()
        Me.Label_TFmax_T7 = New System.Windows.Forms.Label()
        Me.Label_Favg_T7 = New System.Windows.Forms.Label()
        Me.Label_Tburn_T7 = New System.Windows.Forms.Label()
        Me.Label_Isp_T7 = New System.Windows.Forms.Label()
        Me.Label_Ito_T7 = New System.Windows.Forms.Label()
        Me.Label_Mgr_T7 = New System.Windows.Forms.Label()
        Me.Label_CLASS_T7 = New System.Windows.Forms.Label()
        Me.Label_M_LEVEL_T7 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT_T7 = New System.Windows.Forms.TextBox()
        Me.TextBox_OUTPUT_T7 = New System.Windows.Forms.TextBox()
        Me.Chart_T7 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_OPEN_T8 = New System.Windows.Forms.Button()
        Me.Button_PLOT_T8 = New System.Windows.Forms.Button()
        Me.Button_RESET_T8 = New System.Windows.Forms.Button()
        Me.Button_IMG_T8 = New System.Windows.Forms.Button()
        Me.Button_ENG_T8 = New System.Windows.Forms.Button()
        Me.CheckBox_CHA_T8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHB_T8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHC_T8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CHT_T8 = New System.Windows.Forms.CheckBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.TextBox_TEST_NAME_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_TEST_N_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_MGR_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_TRIG_PORT_T8 = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.TextBox_COEF_A_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_B_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_C_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_COEF_T_T8 = New System.Windows.Forms.TextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_Xmax_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymin_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_Ymax_T8 = New System.Windows.Forms.TextBox()
        Me.CheckBox_WAIVER_T8 = New System.Windows.Forms.CheckBox()
        Me.TextBox_WAIVER_T8 = New System.Windows.Forms.TextBox()
        Me.CheckBox_INCREMENTAL_T8 = New System.Windows.Forms.CheckBox()
        Me.TextBox_INCREMENTS_T8 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.TextBox_STEADY_STATE_T8 = New System.Windows.Forms.TextBox()
        Me.CheckBox_X_MajorGrid_T8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_X_MinorGrid_T8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MajorGrid_T8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Y_MinorGrid_T8 = New System.Windows.Forms.CheckBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.TextBox_NOTES_T8 = New System.Windows.Forms.TextBox()
        Me.Label_Fmax_T8 = New System.Windows.Forms.Label()
        Me.Label_TFmax_T8 = New System.Windows.Forms.Label()
        Me.Label_Favg_T8 = New System.Windows.Forms.Label()
        Me.Label_Tburn_T8 = New System.Windows.Forms.Label()
        Me.Label_Isp_T8 = New System.Windows.Forms.Label()
        Me.Label_Ito_T8 = New System.Windows.Forms.Label()
        Me.Label_Mgr_T8 = New System.Windows.Forms.Label()
        Me.Label_CLASS_T8 = New System.Windows.Forms.Label()
        Me.Label_M_LEVEL_T8 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT_T8 = New System.Windows.Forms.TextBox()
        Me.TextBox_OUTPUT_T8 = New System.Windows.Forms.TextBox()
        Me.Chart_T8 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_SUMMARY = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Button_IMG_SUMMARY = New System.Windows.Forms.Button()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.CheckBox_T1_SUMMARY = New System.Windows.Forms.CheckBox()
        Me.Label_Fmax_T1_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Favg_T1_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Ito_T1_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Isp_T1_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Tburn_T1_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Mgr_T1_SUMMARY = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.CheckBox_T2_SUMMARY = New System.Windows.Forms.CheckBox()
        Me.Label_Fmax_T2_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Favg_T2_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Ito_T2_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Isp_T2_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Tburn_T2_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Mgr_T2_SUMMARY = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.CheckBox_T3_SUMMARY = New System.Windows.Forms.CheckBox()
        Me.Label_Fmax_T3_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Favg_T3_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Ito_T3_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Isp_T3_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Tburn_T3_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Mgr_T3_SUMMARY = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.CheckBox_T4_SUMMARY = New System.Windows.Forms.CheckBox()
        Me.Label_Fmax_T4_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Favg_T4_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Ito_T4_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Isp_T4_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Tburn_T4_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Mgr_T4_SUMMARY = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.CheckBox_T5_SUMMARY = New System.Windows.Forms.CheckBox()
        Me.Label_Fmax_T5_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Favg_T5_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Ito_T5_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Isp_T5_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Tburn_T5_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Mgr_T5_SUMMARY = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.CheckBox_T6_SUMMARY = New System.Windows.Forms.CheckBox()
        Me.Label_Fmax_T6_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Favg_T6_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Ito_T6_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Isp_T6_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Tburn_T6_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Mgr_T6_SUMMARY = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.CheckBox_T7_SUMMARY = New System.Windows.Forms.CheckBox()
        Me.Label_Fmax_T7_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Favg_T7_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Ito_T7_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Isp_T7_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Tburn_T7_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Mgr_T7_SUMMARY = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.CheckBox_T8_SUMMARY = New System.Windows.Forms.CheckBox()
        Me.Label_Fmax_T8_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Favg_T8_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Ito_T8_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Isp_T8_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Tburn_T8_SUMMARY = New System.Windows.Forms.Label()
        Me.Label_Mgr_T8_SUMMARY = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox_ENG_CODE = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TextBox_ENG_DIAMETER = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TextBox_ENG_LENGTH = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_ENG_DELAYS = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox_ENG_MGR = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TextBox_ENG_MMO = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_ENG_MAN = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.TextBox_ENG_NOTES = New System.Windows.Forms.TextBox()
        Me.Button_Create_ENG = New System.Windows.Forms.Button()
        Me.Button_Reset_ENG = New System.Windows.Forms.Button()
        Me.TextBox_ENG_DATA = New System.Windows.Forms.TextBox()
        Me.Chart_ENG = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button_GLCD_THRUST_STAND)
        Me.TabPage1.Controls.Add(Me.Label_Status)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmbPort)
        Me.TabPage1.Controls.Add(Me.cmbBaud)
        Me.TabPage1.Controls.Add(Me.btnConnect)
        Me.TabPage1.Controls.Add(Me.btnDisconnect)
        Me.TabPage1.Controls.Add(Me.RadioButton_DL_Data)
        Me.TabPage1.Controls.Add(Me.RadioButton_Real_Time)
        Me.TabPage1.Controls.Add(Me.RadioButton_Off_Line)
        Me.TabPage1.Controls.Add(Me.Button_Apply)
        Me.TabPage1.Controls.Add(Me.Button_Plot)
        Me.TabPage1.Controls.Add(Me.Button_Open)
        Me.TabPage1.Controls.Add(Me.Button_Save)
        Me.TabPage1.Controls.Add(Me.Button_Clear_Input_output)
        Me.TabPage1.Controls.Add(Me.Button_Reset)
        Me.TabPage1.Controls.Add(Me.Button_Image)
        Me.TabPage1.Controls.Add(Me.CheckBox_CHA)
        Me.TabPage1.Controls.Add(Me.CheckBox_CHB)
        Me.TabPage1.Controls.Add(Me.CheckBox_CHC)
        Me.TabPage1.Controls.Add(Me.CheckBox_CHT)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextBox_Name)
        Me.TabPage1.Controls.Add(Me.TextBox_Test_Number)
        Me.TabPage1.Controls.Add(Me.TextBox_Mgr)
        Me.TabPage1.Controls.Add(Me.TextBox_Tiggering_port)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextBox_CoefA)
        Me.TabPage1.Controls.Add(Me.TextBox_CoefB)
        Me.TabPage1.Controls.Add(Me.TextBox_CoefC)
        Me.TabPage1.Controls.Add(Me.TextBox_CoefT)
        Me.TabPage1.Controls.Add(Me.Label_Xmin)
        Me.TabPage1.Controls.Add(Me.TextBox_Xmin)
        Me.TabPage1.Controls.Add(Me.Label_Xmax)
        Me.TabPage1.Controls.Add(Me.TextBox_Xmax)
        Me.TabPage1.Controls.Add(Me.Label_Ymin)
        Me.TabPage1.Controls.Add(Me.TextBox_Ymin)
        Me.TabPage1.Controls.Add(Me.Label_Ymax)
        Me.TabPage1.Controls.Add(Me.TextBox_Ymax)
        Me.TabPage1.Controls.Add(Me.CheckBox_waiver)
        Me.TabPage1.Controls.Add(Me.TextBox_waiver)
        Me.TabPage1.Controls.Add(Me.CheckBox_incremental)
        Me.TabPage1.Controls.Add(Me.TextBox_increments)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.TextBox_steady_state)
        Me.TabPage1.Controls.Add(Me.CheckBox_X_MajorGrid)
        Me.TabPage1.Controls.Add(Me.CheckBox_X_MinorGrid)
        Me.TabPage1.Controls.Add(Me.CheckBox_Y_MajorGrid)
        Me.TabPage1.Controls.Add(Me.CheckBox_Y_MinorGrid)
        Me.TabPage1.Controls.Add(Me.TextBox_Notes)
        Me.TabPage1.Controls.Add(Me.TextBox_Input)
        Me.TabPage1.Controls.Add(Me.TextBox_Output)
        Me.TabPage1.Controls.Add(Me.Chart1)
        Me.TabPage1.Controls.Add(Me.Label_R1)
        Me.TabPage1.Controls.Add(Me.Label_R5)
        Me.TabPage1.Controls.Add(Me.Label_R9)
        Me.TabPage1.Controls.Add(Me.Label_R2)
        Me.TabPage1.Controls.Add(Me.Label_R6)
        Me.TabPage1.Controls.Add(Me.Label_R10)
        Me.TabPage1.Controls.Add(Me.Label_R3)
        Me.TabPage1.Controls.Add(Me.Label_R7)
        Me.TabPage1.Controls.Add(Me.Label_R11)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "DATA ACQUISITION"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button_OPEN_T1)
        Me.TabPage3.Controls.Add(Me.Button_PLOT_T1)
        Me.TabPage3.Controls.Add(Me.Button_RESET_T1)
        Me.TabPage3.Controls.Add(Me.Button_IMG_T1)
        Me.TabPage3.Controls.Add(Me.Button_ENG_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_CHA_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_CHB_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_CHC_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_CHT_T1)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.TextBox_TEST_NAME_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_TEST_N_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_MGR_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_TRIG_PORT_T1)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.TextBox_COEF_A_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_COEF_B_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_COEF_C_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_COEF_T_T1)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.TextBox_Xmin_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_Xmax_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_Ymin_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_Ymax_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_WAIVER_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_WAIVER_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_INCREMENTAL_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_INCREMENTS_T1)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.TextBox_STEADY_STATE_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_X_MajorGrid_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_X_MinorGrid_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_Y_MajorGrid_T1)
        Me.TabPage3.Controls.Add(Me.CheckBox_Y_MinorGrid_T1)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.TextBox_NOTES_T1)
        Me.TabPage3.Controls.Add(Me.Label_Fmax_T1)
        Me.TabPage3.Controls.Add(Me.Label_TFmax_T1)
        Me.TabPage3.Controls.Add(Me.Label_Favg_T1)
        Me.TabPage3.Controls.Add(Me.Label_Tburn_T1)
        Me.TabPage3.Controls.Add(Me.Label_Isp_T1)
        Me.TabPage3.Controls.Add(Me.Label_Ito_T1)
        Me.TabPage3.Controls.Add(Me.Label_Mgr_T1)
        Me.TabPage3.Controls.Add(Me.Label_CLASS_T1)
        Me.TabPage3.Controls.Add(Me.Label_M_LEVEL_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_INPUT_T1)
        Me.TabPage3.Controls.Add(Me.TextBox_OUTPUT_T1)
        Me.TabPage3.Controls.Add(Me.Chart_T1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "TEST 1"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button_OPEN_T2)
        Me.TabPage4.Controls.Add(Me.Button_PLOT_T2)
        Me.TabPage4.Controls.Add(Me.Button_RESET_T2)
        Me.TabPage4.Controls.Add(Me.Button_IMG_T2)
        Me.TabPage4.Controls.Add(Me.Button_ENG_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_CHA_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_CHB_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_CHC_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_CHT_T2)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.TextBox_TEST_NAME_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_TEST_N_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_MGR_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_TRIG_PORT_T2)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.TextBox_COEF_A_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_COEF_B_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_COEF_C_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_COEF_T_T2)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.TextBox_Xmin_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_Xmax_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_Ymin_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_Ymax_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_WAIVER_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_WAIVER_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_INCREMENTAL_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_INCREMENTS_T2)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.TextBox_STEADY_STATE_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_X_MajorGrid_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_X_MinorGrid_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_Y_MajorGrid_T2)
        Me.TabPage4.Controls.Add(Me.CheckBox_Y_MinorGrid_T2)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.TextBox_NOTES_T2)
        Me.TabPage4.Controls.Add(Me.Label_Fmax_T2)
        Me.TabPage4.Controls.Add(Me.Label_TFmax_T2)
        Me.TabPage4.Controls.Add(Me.Label_Favg_T2)
        Me.TabPage4.Controls.Add(Me.Label_Tburn_T2)
        Me.TabPage4.Controls.Add(Me.Label_Isp_T2)
        Me.TabPage4.Controls.Add(Me.Label_Ito_T2)
        Me.TabPage4.Controls.Add(Me.Label_Mgr_T2)
        Me.TabPage4.Controls.Add(Me.Label_CLASS_T2)
        Me.TabPage4.Controls.Add(Me.Label_M_LEVEL_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_INPUT_T2)
        Me.TabPage4.Controls.Add(Me.TextBox_OUTPUT_T2)
        Me.TabPage4.Controls.Add(Me.Chart_T2)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "TEST 2"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Button_OPEN_T3)
        Me.TabPage5.Controls.Add(Me.Button_PLOT_T3)
        Me.TabPage5.Controls.Add(Me.Button_RESET_T3)
        Me.TabPage5.Controls.Add(Me.Button_IMG_T3)
        Me.TabPage5.Controls.Add(Me.Button_ENG_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_CHA_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_CHB_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_CHC_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_CHT_T3)
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Controls.Add(Me.TextBox_TEST_NAME_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_TEST_N_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_MGR_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_TRIG_PORT_T3)
        Me.TabPage5.Controls.Add(Me.Label34)
        Me.TabPage5.Controls.Add(Me.TextBox_COEF_A_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_COEF_B_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_COEF_C_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_COEF_T_T3)
        Me.TabPage5.Controls.Add(Me.Label43)
        Me.TabPage5.Controls.Add(Me.TextBox_Xmin_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_Xmax_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_Ymin_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_Ymax_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_WAIVER_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_WAIVER_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_INCREMENTAL_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_INCREMENTS_T3)
        Me.TabPage5.Controls.Add(Me.Label33)
        Me.TabPage5.Controls.Add(Me.TextBox_STEADY_STATE_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_X_MajorGrid_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_X_MinorGrid_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_Y_MajorGrid_T3)
        Me.TabPage5.Controls.Add(Me.CheckBox_Y_MinorGrid_T3)
        Me.TabPage5.Controls.Add(Me.Label44)
        Me.TabPage5.Controls.Add(Me.TextBox_NOTES_T3)
        Me.TabPage5.Controls.Add(Me.Label_Fmax_T3)
        Me.TabPage5.Controls.Add(Me.Label_TFmax_T3)
        Me.TabPage5.Controls.Add(Me.Label_Favg_T3)
        Me.TabPage5.Controls.Add(Me.Label_Tburn_T3)
        Me.TabPage5.Controls.Add(Me.Label_Isp_T3)
        Me.TabPage5.Controls.Add(Me.Label_Ito_T3)
        Me.TabPage5.Controls.Add(Me.Label_Mgr_T3)
        Me.TabPage5.Controls.Add(Me.Label_CLASS_T3)
        Me.TabPage5.Controls.Add(Me.Label_M_LEVEL_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_INPUT_T3)
        Me.TabPage5.Controls.Add(Me.TextBox_OUTPUT_T3)
        Me.TabPage5.Controls.Add(Me.Chart_T3)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "TEST 3"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Button_OPEN_T4)
        Me.TabPage6.Controls.Add(Me.Button_PLOT_T4)
        Me.TabPage6.Controls.Add(Me.Button_RESET_T4)
        Me.TabPage6.Controls.Add(Me.Button_IMG_T4)
        Me.TabPage6.Controls.Add(Me.Button_ENG_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_CHA_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_CHB_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_CHC_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_CHT_T4)
        Me.TabPage6.Controls.Add(Me.Label50)
        Me.TabPage6.Controls.Add(Me.TextBox_TEST_NAME_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_TEST_N_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_MGR_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_TRIG_PORT_T4)
        Me.TabPage6.Controls.Add(Me.Label48)
        Me.TabPage6.Controls.Add(Me.TextBox_COEF_A_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_COEF_B_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_COEF_C_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_COEF_T_T4)
        Me.TabPage6.Controls.Add(Me.Label57)
        Me.TabPage6.Controls.Add(Me.TextBox_Xmin_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_Xmax_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_Ymin_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_Ymax_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_WAIVER_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_WAIVER_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_INCREMENTAL_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_INCREMENTS_T4)
        Me.TabPage6.Controls.Add(Me.Label_STEADY_STATE_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_STEADY_STATE_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_X_MajorGrid_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_X_MinorGrid_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_Y_MajorGrid_T4)
        Me.TabPage6.Controls.Add(Me.CheckBox_Y_MinorGrid_T4)
        Me.TabPage6.Controls.Add(Me.Label58)
        Me.TabPage6.Controls.Add(Me.TextBox_NOTES_T4)
        Me.TabPage6.Controls.Add(Me.Label_Fmax_T4)
        Me.TabPage6.Controls.Add(Me.Label_TFmax_T4)
        Me.TabPage6.Controls.Add(Me.Label_Favg_T4)
        Me.TabPage6.Controls.Add(Me.Label_Tburn_T4)
        Me.TabPage6.Controls.Add(Me.Label_Isp_T4)
        Me.TabPage6.Controls.Add(Me.Label_Ito_T4)
        Me.TabPage6.Controls.Add(Me.Label_Mgr_T4)
        Me.TabPage6.Controls.Add(Me.Label_CLASS_T4)
        Me.TabPage6.Controls.Add(Me.Label_M_LEVEL_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_INPUT_T4)
        Me.TabPage6.Controls.Add(Me.TextBox_OUTPUT_T4)
        Me.TabPage6.Controls.Add(Me.Chart_T4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "TEST 4"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Button_OPEN_T5)
        Me.TabPage7.Controls.Add(Me.Button_PLOT_T5)
        Me.TabPage7.Controls.Add(Me.Button_RESET_T5)
        Me.TabPage7.Controls.Add(Me.Button_IMG_T5)
        Me.TabPage7.Controls.Add(Me.Button_ENG_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_CHA_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_CHB_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_CHC_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_CHT_T5)
        Me.TabPage7.Controls.Add(Me.Label_NAME_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_TEST_NAME_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_TEST_N_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_MGR_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_TRIG_PORT_T5)
        Me.TabPage7.Controls.Add(Me.Label_COEF_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_COEF_A_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_COEF_B_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_COEF_C_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_COEF_T_T5)
        Me.TabPage7.Controls.Add(Me.Label_X_Y_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_Xmin_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_Xmax_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_Ymin_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_Ymax_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_WAIVER_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_WAIVER_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_INCREMENTAL_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_INCREMENTS_T5)
        Me.TabPage7.Controls.Add(Me.Label_STEADY_STATE_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_STEADY_STATE_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_X_MajorGrid_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_X_MinorGrid_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_Y_MajorGrid_T5)
        Me.TabPage7.Controls.Add(Me.CheckBox_Y_MinorGrid_T5)
        Me.TabPage7.Controls.Add(Me.Label_NOTES_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_NOTES_T5)
        Me.TabPage7.Controls.Add(Me.Label_Fmax_T5)
        Me.TabPage7.Controls.Add(Me.Label_TFmax_T5)
        Me.TabPage7.Controls.Add(Me.Label_Favg_T5)
        Me.TabPage7.Controls.Add(Me.Label_Tburn_T5)
        Me.TabPage7.Controls.Add(Me.Label_Isp_T5)
        Me.TabPage7.Controls.Add(Me.Label_Ito_T5)
        Me.TabPage7.Controls.Add(Me.Label_Mgr_T5)
        Me.TabPage7.Controls.Add(Me.Label_CLASS_T5)
        Me.TabPage7.Controls.Add(Me.Label_M_LEVEL_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_INPUT_T5)
        Me.TabPage7.Controls.Add(Me.TextBox_OUTPUT_T5)
        Me.TabPage7.Controls.Add(Me.Chart_T5)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Text = "TEST 5"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Button_OPEN_T6)
        Me.TabPage8.Controls.Add(Me.Button_PLOT_T6)
        Me.TabPage8.Controls.Add(Me.Button_RESET_T6)
        Me.TabPage8.Controls.Add(Me.Button_IMG_T6)
        Me.TabPage8.Controls.Add(Me.Button_ENG_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_CHA_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_CHB_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_CHC_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_CHT_T6)
        Me.TabPage8.Controls.Add(Me.Label_NAME_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_TEST_NAME_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_TEST_N_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_MGR_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_TRIG_PORT_T6)
        Me.TabPage8.Controls.Add(Me.Label_COEF_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_COEF_A_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_COEF_B_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_COEF_C_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_COEF_T_T6)
        Me.TabPage8.Controls.Add(Me.Label_X_Y_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_Xmin_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_Xmax_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_Ymin_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_Ymax_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_WAIVER_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_WAIVER_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_INCREMENTAL_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_INCREMENTS_T6)
        Me.TabPage8.Controls.Add(Me.Label75)
        Me.TabPage8.Controls.Add(Me.TextBox_STEADY_STATE_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_X_MajorGrid_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_X_MinorGrid_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_Y_MajorGrid_T6)
        Me.TabPage8.Controls.Add(Me.CheckBox_Y_MinorGrid_T6)
        Me.TabPage8.Controls.Add(Me.Label_NOTES_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_NOTES_T6)
        Me.TabPage8.Controls.Add(Me.Label_Fmax_T6)
        Me.TabPage8.Controls.Add(Me.Label_TFmax_T6)
        Me.TabPage8.Controls.Add(Me.Label_Favg_T6)
        Me.TabPage8.Controls.Add(Me.Label_Tburn_T6)
        Me.TabPage8.Controls.Add(Me.Label_Isp_T6)
        Me.TabPage8.Controls.Add(Me.Label_Ito_T6)
        Me.TabPage8.Controls.Add(Me.Label_Mgr_T6)
        Me.TabPage8.Controls.Add(Me.Label_CLASS_T6)
        Me.TabPage8.Controls.Add(Me.Label_M_LEVEL_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_INPUT_T6)
        Me.TabPage8.Controls.Add(Me.TextBox_OUTPUT_T6)
        Me.TabPage8.Controls.Add(Me.Chart_T6)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Text = "TEST 6"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Button_OPEN_T7)
        Me.TabPage9.Controls.Add(Me.Button_PLOT_T7)
        Me.TabPage9.Controls.Add(Me.Button_RESET_T7)
        Me.TabPage9.Controls.Add(Me.Button_IMG_T7)
        Me.TabPage9.Controls.Add(Me.Button_ENG_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_CHA_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_CHB_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_CHC_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_CHT_T7)
        Me.TabPage9.Controls.Add(Me.Label92)
        Me.TabPage9.Controls.Add(Me.TextBox_TEST_NAME_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_TEST_N_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_MGR_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_TRIG_PORT_T7)
        Me.TabPage9.Controls.Add(Me.Label90)
        Me.TabPage9.Controls.Add(Me.TextBox_COEF_A_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_COEF_B_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_COEF_C_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_COEF_T_T7)
        Me.TabPage9.Controls.Add(Me.Label99)
        Me.TabPage9.Controls.Add(Me.TextBox_Xmin_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_Xmax_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_Ymin_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_Ymax_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_WAIVER_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_WAIVER_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_INCREMENTAL_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_INCREMENTS_T7)
        Me.TabPage9.Controls.Add(Me.Label89)
        Me.TabPage9.Controls.Add(Me.TextBox_STEADY_STATE_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_X_MajorGrid_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_X_MinorGrid_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_Y_MajorGrid_T7)
        Me.TabPage9.Controls.Add(Me.CheckBox_Y_MinorGrid_T7)
        Me.TabPage9.Controls.Add(Me.Label100)
        Me.TabPage9.Controls.Add(Me.TextBox_NOTES_T7)
        Me.TabPage9.Controls.Add(Me.Label_Fmax_T7)
        Me.TabPage9.Controls.Add(Me.Label_TFmax_T7)
        Me.TabPage9.Controls.Add(Me.Label_Favg_T7)
        Me.TabPage9.Controls.Add(Me.Label_Tburn_T7)
        Me.TabPage9.Controls.Add(Me.Label_Isp_T7)
        Me.TabPage9.Controls.Add(Me.Label_Ito_T7)
        Me.TabPage9.Controls.Add(Me.Label_Mgr_T7)
        Me.TabPage9.Controls.Add(Me.Label_CLASS_T7)
        Me.TabPage9.Controls.Add(Me.Label_M_LEVEL_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_INPUT_T7)
        Me.TabPage9.Controls.Add(Me.TextBox_OUTPUT_T7)
        Me.TabPage9.Controls.Add(Me.Chart_T7)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Text = "TEST 7"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Button_OPEN_T8)
        Me.TabPage10.Controls.Add(Me.Button_PLOT_T8)
        Me.TabPage10.Controls.Add(Me.Button_RESET_T8)
        Me.TabPage10.Controls.Add(Me.Button_IMG_T8)
        Me.TabPage10.Controls.Add(Me.Button_ENG_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_CHA_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_CHB_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_CHC_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_CHT_T8)
        Me.TabPage10.Controls.Add(Me.Label106)
        Me.TabPage10.Controls.Add(Me.TextBox_TEST_NAME_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_TEST_N_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_MGR_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_TRIG_PORT_T8)
        Me.TabPage10.Controls.Add(Me.Label104)
        Me.TabPage10.Controls.Add(Me.TextBox_COEF_A_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_COEF_B_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_COEF_C_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_COEF_T_T8)
        Me.TabPage10.Controls.Add(Me.Label113)
        Me.TabPage10.Controls.Add(Me.TextBox_Xmin_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_Xmax_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_Ymin_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_Ymax_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_WAIVER_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_WAIVER_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_INCREMENTAL_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_INCREMENTS_T8)
        Me.TabPage10.Controls.Add(Me.Label103)
        Me.TabPage10.Controls.Add(Me.TextBox_STEADY_STATE_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_X_MajorGrid_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_X_MinorGrid_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_Y_MajorGrid_T8)
        Me.TabPage10.Controls.Add(Me.CheckBox_Y_MinorGrid_T8)
        Me.TabPage10.Controls.Add(Me.Label114)
        Me.TabPage10.Controls.Add(Me.TextBox_NOTES_T8)
        Me.TabPage10.Controls.Add(Me.Label_Fmax_T8)
        Me.TabPage10.Controls.Add(Me.Label_TFmax_T8)
        Me.TabPage10.Controls.Add(Me.Label_Favg_T8)
        Me.TabPage10.Controls.Add(Me.Label_Tburn_T8)
        Me.TabPage10.Controls.Add(Me.Label_Isp_T8)
        Me.TabPage10.Controls.Add(Me.Label_Ito_T8)
        Me.TabPage10.Controls.Add(Me.Label_Mgr_T8)
        Me.TabPage10.Controls.Add(Me.Label_CLASS_T8)
        Me.TabPage10.Controls.Add(Me.Label_M_LEVEL_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_INPUT_T8)
        Me.TabPage10.Controls.Add(Me.TextBox_OUTPUT_T8)
        Me.TabPage10.Controls.Add(Me.Chart_T8)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Text = "TEST 8"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Chart_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Button_IMG_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label117)
        Me.TabPage11.Controls.Add(Me.CheckBox_T1_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Fmax_T1_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Favg_T1_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Ito_T1_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Isp_T1_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Tburn_T1_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Mgr_T1_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label130)
        Me.TabPage11.Controls.Add(Me.CheckBox_T2_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Fmax_T2_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Favg_T2_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Ito_T2_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Isp_T2_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Tburn_T2_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Mgr_T2_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label144)
        Me.TabPage11.Controls.Add(Me.CheckBox_T3_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Fmax_T3_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Favg_T3_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Ito_T3_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Isp_T3_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Tburn_T3_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Mgr_T3_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label136)
        Me.TabPage11.Controls.Add(Me.CheckBox_T4_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Fmax_T4_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Favg_T4_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Ito_T4_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Isp_T4_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Tburn_T4_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Mgr_T4_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label164)
        Me.TabPage11.Controls.Add(Me.CheckBox_T5_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Fmax_T5_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Favg_T5_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Ito_T5_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Isp_T5_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Tburn_T5_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Mgr_T5_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label172)
        Me.TabPage11.Controls.Add(Me.CheckBox_T6_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Fmax_T6_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Favg_T6_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Ito_T6_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Isp_T6_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Tburn_T6_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Mgr_T6_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label157)
        Me.TabPage11.Controls.Add(Me.CheckBox_T7_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Fmax_T7_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Favg_T7_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Ito_T7_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Isp_T7_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Tburn_T7_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Mgr_T7_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label150)
        Me.TabPage11.Controls.Add(Me.CheckBox_T8_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Fmax_T8_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Favg_T8_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Ito_T8_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Isp_T8_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Tburn_T8_SUMMARY)
        Me.TabPage11.Controls.Add(Me.Label_Mgr_T8_SUMMARY)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Text = "SUMMARY"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label11)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_CODE)
        Me.TabPage12.Controls.Add(Me.Label59)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_DIAMETER)
        Me.TabPage12.Controls.Add(Me.Label60)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_LENGTH)
        Me.TabPage12.Controls.Add(Me.Label10)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_DELAYS)
        Me.TabPage12.Controls.Add(Me.Label9)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_MGR)
        Me.TabPage12.Controls.Add(Me.Label63)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_MMO)
        Me.TabPage12.Controls.Add(Me.Label7)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_MAN)
        Me.TabPage12.Controls.Add(Me.Label65)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_NOTES)
        Me.TabPage12.Controls.Add(Me.Button_Create_ENG)
        Me.TabPage12.Controls.Add(Me.Button_Reset_ENG)
        Me.TabPage12.Controls.Add(Me.TextBox_ENG_DATA)
        Me.TabPage12.Controls.Add(Me.Chart_ENG)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Text = "ENG"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Button_GLCD_THRUST_STAND
        '
        Me.Button_GLCD_THRUST_STAND.Location = New System.Drawing.Point(6, 6)
        Me.Button_GLCD_THRUST_STAND.Name = "Button_GLCD_THRUST_STAND"
        Me.Button_GLCD_THRUST_STAND.Size = New System.Drawing.Size(160, 25)
        Me.Button_GLCD_THRUST_STAND.Text = "GLCD THRUST STAND"
        Me.Button_GLCD_THRUST_STAND.UseVisualStyleBackColor = True
        Me.Button_GLCD_THRUST_STAND.BackColor = System.Drawing.Color.Brown
        '
        'Label_Status
        '
        Me.Label_Status.Location = New System.Drawing.Point(172, 12)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.AutoSize = False
        Me.Label_Status.Size = New System.Drawing.Size(126, 16)
        Me.Label_Status.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = False
        Me.Label1.Size = New System.Drawing.Size(190, 16)
        Me.Label1.Text = "PORT                          BAUD"
        '
        'cmbPort
        '
        Me.cmbPort.Location = New System.Drawing.Point(6, 66)
        Me.cmbPort.Name = "cmbPort"
        Me.cmbPort.Size = New System.Drawing.Size(100, 21)
        '
        'cmbBaud
        '
        Me.cmbBaud.Location = New System.Drawing.Point(110, 66)
        Me.cmbBaud.Name = "cmbBaud"
        Me.cmbBaud.Size = New System.Drawing.Size(80, 21)
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(6, 94)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(90, 25)
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Location = New System.Drawing.Point(100, 94)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(90, 25)
        Me.btnDisconnect.Text = "Disconnect"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'RadioButton_DL_Data
        '
        Me.RadioButton_DL_Data.Location = New System.Drawing.Point(6, 124)
        Me.RadioButton_DL_Data.Name = "RadioButton_DL_Data"
        Me.RadioButton_DL_Data.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton_DL_Data.Text = "DL data"
        '
        'RadioButton_Real_Time
        '
        Me.RadioButton_Real_Time.Location = New System.Drawing.Point(90, 124)
        Me.RadioButton_Real_Time.Name = "RadioButton_Real_Time"
        Me.RadioButton_Real_Time.Size = New System.Drawing.Size(90, 20)
        Me.RadioButton_Real_Time.Text = "Real time"
        '
        'RadioButton_Off_Line
        '
        Me.RadioButton_Off_Line.Location = New System.Drawing.Point(184, 124)
        Me.RadioButton_Off_Line.Name = "RadioButton_Off_Line"
        Me.RadioButton_Off_Line.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton_Off_Line.Text = "Off line"
        Me.RadioButton_Off_Line.Checked = True
        '
        'Button_Apply
        '
        Me.Button_Apply.Location = New System.Drawing.Point(6, 150)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(70, 25)
        Me.Button_Apply.Text = "APPLY"
        Me.Button_Apply.UseVisualStyleBackColor = True
        '
        'Button_Plot
        '
        Me.Button_Plot.Location = New System.Drawing.Point(80, 150)
        Me.Button_Plot.Name = "Button_Plot"
        Me.Button_Plot.Size = New System.Drawing.Size(70, 25)
        Me.Button_Plot.Text = "PLOT"
        Me.Button_Plot.UseVisualStyleBackColor = True
        '
        'Button_Open
        '
        Me.Button_Open.Location = New System.Drawing.Point(154, 150)
        Me.Button_Open.Name = "Button_Open"
        Me.Button_Open.Size = New System.Drawing.Size(70, 25)
        Me.Button_Open.Text = "OPEN"
        Me.Button_Open.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(228, 150)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(70, 25)
        Me.Button_Save.Text = "SAVE"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Clear_Input_output
        '
        Me.Button_Clear_Input_output.Location = New System.Drawing.Point(6, 180)
        Me.Button_Clear_Input_output.Name = "Button_Clear_Input_output"
        Me.Button_Clear_Input_output.Size = New System.Drawing.Size(70, 25)
        Me.Button_Clear_Input_output.Text = "CLEAR"
        Me.Button_Clear_Input_output.UseVisualStyleBackColor = True
        '
        'Button_Reset
        '
        Me.Button_Reset.Location = New System.Drawing.Point(80, 180)
        Me.Button_Reset.Name = "Button_Reset"
        Me.Button_Reset.Size = New System.Drawing.Size(70, 25)
        Me.Button_Reset.Text = "RESET"
        Me.Button_Reset.UseVisualStyleBackColor = True
        '
        'Button_Image
        '
        Me.Button_Image.Location = New System.Drawing.Point(154, 180)
        Me.Button_Image.Name = "Button_Image"
        Me.Button_Image.Size = New System.Drawing.Size(70, 25)
        Me.Button_Image.Text = "IMAGE"
        Me.Button_Image.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA
        '
        Me.CheckBox_CHA.Location = New System.Drawing.Point(6, 210)
        Me.CheckBox_CHA.Name = "CheckBox_CHA"
        Me.CheckBox_CHA.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_CHA.Text = "CHA"
        '
        'CheckBox_CHB
        '
        Me.CheckBox_CHB.Location = New System.Drawing.Point(80, 210)
        Me.CheckBox_CHB.Name = "CheckBox_CHB"
        Me.CheckBox_CHB.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_CHB.Text = "CHB"
        '
        'CheckBox_CHC
        '
        Me.CheckBox_CHC.Location = New System.Drawing.Point(154, 210)
        Me.CheckBox_CHC.Name = "CheckBox_CHC"
        Me.CheckBox_CHC.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_CHC.Text = "CHC"
        '
        'CheckBox_CHT
        '
        Me.CheckBox_CHT.Location = New System.Drawing.Point(228, 210)
        Me.CheckBox_CHT.Name = "CheckBox_CHT"
        Me.CheckBox_CHT.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_CHT.Text = "CHT"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 236)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = False
        Me.Label2.Size = New System.Drawing.Size(292, 16)
        Me.Label2.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_Name
        '
        Me.TextBox_Name.Location = New System.Drawing.Point(6, 254)
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Test_Number
        '
        Me.TextBox_Test_Number.Location = New System.Drawing.Point(80, 254)
        Me.TextBox_Test_Number.Name = "TextBox_Test_Number"
        Me.TextBox_Test_Number.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Mgr
        '
        Me.TextBox_Mgr.Location = New System.Drawing.Point(154, 254)
        Me.TextBox_Mgr.Name = "TextBox_Mgr"
        Me.TextBox_Mgr.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Tiggering_port
        '
        Me.TextBox_Tiggering_port.Location = New System.Drawing.Point(228, 254)
        Me.TextBox_Tiggering_port.Name = "TextBox_Tiggering_port"
        Me.TextBox_Tiggering_port.Size = New System.Drawing.Size(70, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 282)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = False
        Me.Label3.Size = New System.Drawing.Size(292, 16)
        Me.Label3.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_CoefA
        '
        Me.TextBox_CoefA.Location = New System.Drawing.Point(6, 300)
        Me.TextBox_CoefA.Name = "TextBox_CoefA"
        Me.TextBox_CoefA.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_CoefB
        '
        Me.TextBox_CoefB.Location = New System.Drawing.Point(80, 300)
        Me.TextBox_CoefB.Name = "TextBox_CoefB"
        Me.TextBox_CoefB.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_CoefC
        '
        Me.TextBox_CoefC.Location = New System.Drawing.Point(154, 300)
        Me.TextBox_CoefC.Name = "TextBox_CoefC"
        Me.TextBox_CoefC.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_CoefT
        '
        Me.TextBox_CoefT.Location = New System.Drawing.Point(228, 300)
        Me.TextBox_CoefT.Name = "TextBox_CoefT"
        Me.TextBox_CoefT.Size = New System.Drawing.Size(70, 20)
        '
        'Label_Xmin
        '
        Me.Label_Xmin.Location = New System.Drawing.Point(6, 328)
        Me.Label_Xmin.Name = "Label_Xmin"
        Me.Label_Xmin.AutoSize = False
        Me.Label_Xmin.Size = New System.Drawing.Size(70, 16)
        Me.Label_Xmin.Text = "Xmin"
        '
        'TextBox_Xmin
        '
        Me.TextBox_Xmin.Location = New System.Drawing.Point(6, 346)
        Me.TextBox_Xmin.Name = "TextBox_Xmin"
        Me.TextBox_Xmin.Size = New System.Drawing.Size(70, 20)
        '
        'Label_Xmax
        '
        Me.Label_Xmax.Location = New System.Drawing.Point(80, 328)
        Me.Label_Xmax.Name = "Label_Xmax"
        Me.Label_Xmax.AutoSize = False
        Me.Label_Xmax.Size = New System.Drawing.Size(70, 16)
        Me.Label_Xmax.Text = "Xmax"
        '
        'TextBox_Xmax
        '
        Me.TextBox_Xmax.Location = New System.Drawing.Point(80, 346)
        Me.TextBox_Xmax.Name = "TextBox_Xmax"
        Me.TextBox_Xmax.Size = New System.Drawing.Size(70, 20)
        '
        'Label_Ymin
        '
        Me.Label_Ymin.Location = New System.Drawing.Point(154, 328)
        Me.Label_Ymin.Name = "Label_Ymin"
        Me.Label_Ymin.AutoSize = False
        Me.Label_Ymin.Size = New System.Drawing.Size(70, 16)
        Me.Label_Ymin.Text = "Ymin"
        '
        'TextBox_Ymin
        '
        Me.TextBox_Ymin.Location = New System.Drawing.Point(154, 346)
        Me.TextBox_Ymin.Name = "TextBox_Ymin"
        Me.TextBox_Ymin.Size = New System.Drawing.Size(70, 20)
        '
        'Label_Ymax
        '
        Me.Label_Ymax.Location = New System.Drawing.Point(228, 328)
        Me.Label_Ymax.Name = "Label_Ymax"
        Me.Label_Ymax.AutoSize = False
        Me.Label_Ymax.Size = New System.Drawing.Size(70, 16)
        Me.Label_Ymax.Text = "Ymax"
        '
        'TextBox_Ymax
        '
        Me.TextBox_Ymax.Location = New System.Drawing.Point(228, 346)
        Me.TextBox_Ymax.Name = "TextBox_Ymax"
        Me.TextBox_Ymax.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_waiver
        '
        Me.CheckBox_waiver.Location = New System.Drawing.Point(6, 376)
        Me.CheckBox_waiver.Name = "CheckBox_waiver"
        Me.CheckBox_waiver.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_waiver.Text = "WAIVER"
        '
        'TextBox_waiver
        '
        Me.TextBox_waiver.Location = New System.Drawing.Point(90, 374)
        Me.TextBox_waiver.Name = "TextBox_waiver"
        Me.TextBox_waiver.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_waiver.Text = "0.5"
        '
        'CheckBox_incremental
        '
        Me.CheckBox_incremental.Location = New System.Drawing.Point(150, 376)
        Me.CheckBox_incremental.Name = "CheckBox_incremental"
        Me.CheckBox_incremental.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_incremental.Text = "INCREMENTAL"
        Me.CheckBox_incremental.Checked = True
        Me.CheckBox_incremental.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_increments
        '
        Me.TextBox_increments.Location = New System.Drawing.Point(254, 374)
        Me.TextBox_increments.Name = "TextBox_increments"
        Me.TextBox_increments.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_increments.Text = "3"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 405)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = False
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.Text = "STEADY STATE"
        '
        'TextBox_steady_state
        '
        Me.TextBox_steady_state.Location = New System.Drawing.Point(110, 402)
        Me.TextBox_steady_state.Name = "TextBox_steady_state"
        Me.TextBox_steady_state.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_steady_state.Text = "0.25"
        '
        'CheckBox_X_MajorGrid
        '
        Me.CheckBox_X_MajorGrid.Location = New System.Drawing.Point(6, 432)
        Me.CheckBox_X_MajorGrid.Name = "CheckBox_X_MajorGrid"
        Me.CheckBox_X_MajorGrid.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid
        '
        Me.CheckBox_X_MinorGrid.Location = New System.Drawing.Point(80, 432)
        Me.CheckBox_X_MinorGrid.Name = "CheckBox_X_MinorGrid"
        Me.CheckBox_X_MinorGrid.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid
        '
        Me.CheckBox_Y_MajorGrid.Location = New System.Drawing.Point(154, 432)
        Me.CheckBox_Y_MajorGrid.Name = "CheckBox_Y_MajorGrid"
        Me.CheckBox_Y_MajorGrid.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid
        '
        Me.CheckBox_Y_MinorGrid.Location = New System.Drawing.Point(228, 432)
        Me.CheckBox_Y_MinorGrid.Name = "CheckBox_Y_MinorGrid"
        Me.CheckBox_Y_MinorGrid.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid.Text = "Y MIN"
        '
        'TextBox_Notes
        '
        Me.TextBox_Notes.Location = New System.Drawing.Point(6, 458)
        Me.TextBox_Notes.Name = "TextBox_Notes"
        Me.TextBox_Notes.Size = New System.Drawing.Size(292, 120)
        Me.TextBox_Notes.Multiline = True
        Me.TextBox_Notes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_Input
        '
        Me.TextBox_Input.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_Input.Name = "TextBox_Input"
        Me.TextBox_Input.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_Input.Multiline = True
        Me.TextBox_Input.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_Output
        '
        Me.TextBox_Output.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_Output.Name = "TextBox_Output"
        Me.TextBox_Output.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_Output.Multiline = True
        Me.TextBox_Output.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart1
        '
        ChartArea1.Name = "CHA"
        ChartArea1.Visible = False
        Me.Chart1.ChartAreas.Add(ChartArea1)
        ChartArea2.Name = "CHB"
        ChartArea2.Visible = False
        Me.Chart1.ChartAreas.Add(ChartArea2)
        ChartArea3.Name = "CHC"
        ChartArea3.Visible = False
        Me.Chart1.ChartAreas.Add(ChartArea3)
        ChartArea4.Name = "CHT"
        ChartArea4.Visible = False
        Me.Chart1.ChartAreas.Add(ChartArea4)
        Me.Chart1.Location = New System.Drawing.Point(512, 6)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(672, 600)
        Series1.ChartArea = "CHA"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Name = "CHA"
        Me.Chart1.Series.Add(Series1)
        Series2.ChartArea = "CHB"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Name = "CHB"
        Me.Chart1.Series.Add(Series2)
        Series3.ChartArea = "CHC"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Name = "CHC"
        Me.Chart1.Series.Add(Series3)
        Series4.ChartArea = "CHT"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Name = "CHT"
        Me.Chart1.Series.Add(Series4)
        Series5.ChartArea = "CHA"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Name = "START_CHA"
        Me.Chart1.Series.Add(Series5)
        Series6.ChartArea = "CHA"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Name = "END_CHA"
        Me.Chart1.Series.Add(Series6)
        Series7.ChartArea = "CHB"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Name = "START_CHB"
        Me.Chart1.Series.Add(Series7)
        Series8.ChartArea = "CHB"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Name = "END_CHB"
        Me.Chart1.Series.Add(Series8)
        Series9.ChartArea = "CHC"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.Name = "START_CHC"
        Me.Chart1.Series.Add(Series9)
        Series10.ChartArea = "CHC"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.Name = "END_CHC"
        Me.Chart1.Series.Add(Series10)
        Series11.ChartArea = "CHT"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Name = "START_CHT"
        Me.Chart1.Series.Add(Series11)
        Series12.ChartArea = "CHT"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series12.Name = "END_CHT"
        Me.Chart1.Series.Add(Series12)
        '
        'Label_R1
        '
        Me.Label_R1.Location = New System.Drawing.Point(512, 612)
        Me.Label_R1.Name = "Label_R1"
        Me.Label_R1.AutoSize = False
        Me.Label_R1.Size = New System.Drawing.Size(220, 16)
        Me.Label_R1.Text = "R1"
        '
        'Label_R5
        '
        Me.Label_R5.Location = New System.Drawing.Point(736, 612)
        Me.Label_R5.Name = "Label_R5"
        Me.Label_R5.AutoSize = False
        Me.Label_R5.Size = New System.Drawing.Size(220, 16)
        Me.Label_R5.Text = "R5"
        '
        'Label_R9
        '
        Me.Label_R9.Location = New System.Drawing.Point(960, 612)
        Me.Label_R9.Name = "Label_R9"
        Me.Label_R9.AutoSize = False
        Me.Label_R9.Size = New System.Drawing.Size(220, 16)
        Me.Label_R9.Text = "R9"
        '
        'Label_R2
        '
        Me.Label_R2.Location = New System.Drawing.Point(512, 632)
        Me.Label_R2.Name = "Label_R2"
        Me.Label_R2.AutoSize = False
        Me.Label_R2.Size = New System.Drawing.Size(220, 16)
        Me.Label_R2.Text = "R2"
        '
        'Label_R6
        '
        Me.Label_R6.Location = New System.Drawing.Point(736, 632)
        Me.Label_R6.Name = "Label_R6"
        Me.Label_R6.AutoSize = False
        Me.Label_R6.Size = New System.Drawing.Size(220, 16)
        Me.Label_R6.Text = "R6"
        '
        'Label_R10
        '
        Me.Label_R10.Location = New System.Drawing.Point(960, 632)
        Me.Label_R10.Name = "Label_R10"
        Me.Label_R10.AutoSize = False
        Me.Label_R10.Size = New System.Drawing.Size(220, 16)
        Me.Label_R10.Text = "R10"
        '
        'Label_R3
        '
        Me.Label_R3.Location = New System.Drawing.Point(512, 652)
        Me.Label_R3.Name = "Label_R3"
        Me.Label_R3.AutoSize = False
        Me.Label_R3.Size = New System.Drawing.Size(220, 16)
        Me.Label_R3.Text = "R3"
        '
        'Label_R7
        '
        Me.Label_R7.Location = New System.Drawing.Point(736, 652)
        Me.Label_R7.Name = "Label_R7"
        Me.Label_R7.AutoSize = False
        Me.Label_R7.Size = New System.Drawing.Size(220, 16)
        Me.Label_R7.Text = "R7"
        '
        'Label_R11
        '
        Me.Label_R11.Location = New System.Drawing.Point(960, 652)
        Me.Label_R11.Name = "Label_R11"
        Me.Label_R11.AutoSize = False
        Me.Label_R11.Size = New System.Drawing.Size(220, 16)
        Me.Label_R11.Text = "R11"
        '
        'Button_OPEN_T1
        '
        Me.Button_OPEN_T1.Location = New System.Drawing.Point(6, 6)
        Me.Button_OPEN_T1.Name = "Button_OPEN_T1"
        Me.Button_OPEN_T1.Size = New System.Drawing.Size(70, 25)
        Me.Button_OPEN_T1.Text = "OPEN"
        Me.Button_OPEN_T1.UseVisualStyleBackColor = True
        '
        'Button_PLOT_T1
        '
        Me.Button_PLOT_T1.Location = New System.Drawing.Point(80, 6)
        Me.Button_PLOT_T1.Name = "Button_PLOT_T1"
        Me.Button_PLOT_T1.Size = New System.Drawing.Size(70, 25)
        Me.Button_PLOT_T1.Text = "PLOT"
        Me.Button_PLOT_T1.UseVisualStyleBackColor = True
        '
        'Button_RESET_T1
        '
        Me.Button_RESET_T1.Location = New System.Drawing.Point(154, 6)
        Me.Button_RESET_T1.Name = "Button_RESET_T1"
        Me.Button_RESET_T1.Size = New System.Drawing.Size(70, 25)
        Me.Button_RESET_T1.Text = "RESET"
        Me.Button_RESET_T1.UseVisualStyleBackColor = True
        '
        'Button_IMG_T1
        '
        Me.Button_IMG_T1.Location = New System.Drawing.Point(228, 6)
        Me.Button_IMG_T1.Name = "Button_IMG_T1"
        Me.Button_IMG_T1.Size = New System.Drawing.Size(70, 25)
        Me.Button_IMG_T1.Text = "IMAGE"
        Me.Button_IMG_T1.UseVisualStyleBackColor = True
        '
        'Button_ENG_T1
        '
        Me.Button_ENG_T1.Location = New System.Drawing.Point(6, 36)
        Me.Button_ENG_T1.Name = "Button_ENG_T1"
        Me.Button_ENG_T1.Size = New System.Drawing.Size(70, 25)
        Me.Button_ENG_T1.Text = "ENG"
        Me.Button_ENG_T1.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA_T1
        '
        Me.CheckBox_CHA_T1.Location = New System.Drawing.Point(80, 38)
        Me.CheckBox_CHA_T1.Name = "CheckBox_CHA_T1"
        Me.CheckBox_CHA_T1.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHA_T1.Text = "CHA"
        '
        'CheckBox_CHB_T1
        '
        Me.CheckBox_CHB_T1.Location = New System.Drawing.Point(135, 38)
        Me.CheckBox_CHB_T1.Name = "CheckBox_CHB_T1"
        Me.CheckBox_CHB_T1.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHB_T1.Text = "CHB"
        '
        'CheckBox_CHC_T1
        '
        Me.CheckBox_CHC_T1.Location = New System.Drawing.Point(190, 38)
        Me.CheckBox_CHC_T1.Name = "CheckBox_CHC_T1"
        Me.CheckBox_CHC_T1.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHC_T1.Text = "CHC"
        '
        'CheckBox_CHT_T1
        '
        Me.CheckBox_CHT_T1.Location = New System.Drawing.Point(245, 38)
        Me.CheckBox_CHT_T1.Name = "CheckBox_CHT_T1"
        Me.CheckBox_CHT_T1.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHT_T1.Text = "CHT"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = False
        Me.Label8.Size = New System.Drawing.Size(292, 16)
        Me.Label8.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_TEST_NAME_T1
        '
        Me.TextBox_TEST_NAME_T1.Location = New System.Drawing.Point(6, 84)
        Me.TextBox_TEST_NAME_T1.Name = "TextBox_TEST_NAME_T1"
        Me.TextBox_TEST_NAME_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TEST_N_T1
        '
        Me.TextBox_TEST_N_T1.Location = New System.Drawing.Point(80, 84)
        Me.TextBox_TEST_N_T1.Name = "TextBox_TEST_N_T1"
        Me.TextBox_TEST_N_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_MGR_T1
        '
        Me.TextBox_MGR_T1.Location = New System.Drawing.Point(154, 84)
        Me.TextBox_MGR_T1.Name = "TextBox_MGR_T1"
        Me.TextBox_MGR_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TRIG_PORT_T1
        '
        Me.TextBox_TRIG_PORT_T1.Location = New System.Drawing.Point(228, 84)
        Me.TextBox_TRIG_PORT_T1.Name = "TextBox_TRIG_PORT_T1"
        Me.TextBox_TRIG_PORT_T1.Size = New System.Drawing.Size(70, 20)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = False
        Me.Label6.Size = New System.Drawing.Size(292, 16)
        Me.Label6.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_COEF_A_T1
        '
        Me.TextBox_COEF_A_T1.Location = New System.Drawing.Point(6, 130)
        Me.TextBox_COEF_A_T1.Name = "TextBox_COEF_A_T1"
        Me.TextBox_COEF_A_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_B_T1
        '
        Me.TextBox_COEF_B_T1.Location = New System.Drawing.Point(80, 130)
        Me.TextBox_COEF_B_T1.Name = "TextBox_COEF_B_T1"
        Me.TextBox_COEF_B_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_C_T1
        '
        Me.TextBox_COEF_C_T1.Location = New System.Drawing.Point(154, 130)
        Me.TextBox_COEF_C_T1.Name = "TextBox_COEF_C_T1"
        Me.TextBox_COEF_C_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_T_T1
        '
        Me.TextBox_COEF_T_T1.Location = New System.Drawing.Point(228, 130)
        Me.TextBox_COEF_T_T1.Name = "TextBox_COEF_T_T1"
        Me.TextBox_COEF_T_T1.Size = New System.Drawing.Size(70, 20)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 158)
        Me.Label15.Name = "Label15"
        Me.Label15.AutoSize = False
        Me.Label15.Size = New System.Drawing.Size(292, 16)
        Me.Label15.Text = "Xmin             Xmax             Ymin             Ymax"
        '
        'TextBox_Xmin_T1
        '
        Me.TextBox_Xmin_T1.Location = New System.Drawing.Point(6, 176)
        Me.TextBox_Xmin_T1.Name = "TextBox_Xmin_T1"
        Me.TextBox_Xmin_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Xmax_T1
        '
        Me.TextBox_Xmax_T1.Location = New System.Drawing.Point(80, 176)
        Me.TextBox_Xmax_T1.Name = "TextBox_Xmax_T1"
        Me.TextBox_Xmax_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymin_T1
        '
        Me.TextBox_Ymin_T1.Location = New System.Drawing.Point(154, 176)
        Me.TextBox_Ymin_T1.Name = "TextBox_Ymin_T1"
        Me.TextBox_Ymin_T1.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymax_T1
        '
        Me.TextBox_Ymax_T1.Location = New System.Drawing.Point(228, 176)
        Me.TextBox_Ymax_T1.Name = "TextBox_Ymax_T1"
        Me.TextBox_Ymax_T1.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_WAIVER_T1
        '
        Me.CheckBox_WAIVER_T1.Location = New System.Drawing.Point(6, 206)
        Me.CheckBox_WAIVER_T1.Name = "CheckBox_WAIVER_T1"
        Me.CheckBox_WAIVER_T1.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_WAIVER_T1.Text = "WAIVER"
        '
        'TextBox_WAIVER_T1
        '
        Me.TextBox_WAIVER_T1.Location = New System.Drawing.Point(90, 204)
        Me.TextBox_WAIVER_T1.Name = "TextBox_WAIVER_T1"
        Me.TextBox_WAIVER_T1.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_WAIVER_T1.Text = "0.5"
        '
        'CheckBox_INCREMENTAL_T1
        '
        Me.CheckBox_INCREMENTAL_T1.Location = New System.Drawing.Point(150, 206)
        Me.CheckBox_INCREMENTAL_T1.Name = "CheckBox_INCREMENTAL_T1"
        Me.CheckBox_INCREMENTAL_T1.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_INCREMENTAL_T1.Text = "INCREMENTAL"
        Me.CheckBox_INCREMENTAL_T1.Checked = True
        Me.CheckBox_INCREMENTAL_T1.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_INCREMENTS_T1
        '
        Me.TextBox_INCREMENTS_T1.Location = New System.Drawing.Point(254, 204)
        Me.TextBox_INCREMENTS_T1.Name = "TextBox_INCREMENTS_T1"
        Me.TextBox_INCREMENTS_T1.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_INCREMENTS_T1.Text = "3"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = False
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.Text = "STEADY STATE"
        '
        'TextBox_STEADY_STATE_T1
        '
        Me.TextBox_STEADY_STATE_T1.Location = New System.Drawing.Point(110, 232)
        Me.TextBox_STEADY_STATE_T1.Name = "TextBox_STEADY_STATE_T1"
        Me.TextBox_STEADY_STATE_T1.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_STEADY_STATE_T1.Text = "0.25"
        '
        'CheckBox_X_MajorGrid_T1
        '
        Me.CheckBox_X_MajorGrid_T1.Location = New System.Drawing.Point(6, 262)
        Me.CheckBox_X_MajorGrid_T1.Name = "CheckBox_X_MajorGrid_T1"
        Me.CheckBox_X_MajorGrid_T1.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid_T1.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid_T1
        '
        Me.CheckBox_X_MinorGrid_T1.Location = New System.Drawing.Point(80, 262)
        Me.CheckBox_X_MinorGrid_T1.Name = "CheckBox_X_MinorGrid_T1"
        Me.CheckBox_X_MinorGrid_T1.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid_T1.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid_T1
        '
        Me.CheckBox_Y_MajorGrid_T1.Location = New System.Drawing.Point(154, 262)
        Me.CheckBox_Y_MajorGrid_T1.Name = "CheckBox_Y_MajorGrid_T1"
        Me.CheckBox_Y_MajorGrid_T1.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid_T1.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid_T1
        '
        Me.CheckBox_Y_MinorGrid_T1.Location = New System.Drawing.Point(228, 262)
        Me.CheckBox_Y_MinorGrid_T1.Name = "CheckBox_Y_MinorGrid_T1"
        Me.CheckBox_Y_MinorGrid_T1.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid_T1.Text = "Y MIN"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 288)
        Me.Label16.Name = "Label16"
        Me.Label16.AutoSize = False
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.Text = "NOTES"
        '
        'TextBox_NOTES_T1
        '
        Me.TextBox_NOTES_T1.Location = New System.Drawing.Point(6, 306)
        Me.TextBox_NOTES_T1.Name = "TextBox_NOTES_T1"
        Me.TextBox_NOTES_T1.Size = New System.Drawing.Size(292, 60)
        Me.TextBox_NOTES_T1.Multiline = True
        Me.TextBox_NOTES_T1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Fmax_T1
        '
        Me.Label_Fmax_T1.Location = New System.Drawing.Point(6, 374)
        Me.Label_Fmax_T1.Name = "Label_Fmax_T1"
        Me.Label_Fmax_T1.AutoSize = False
        Me.Label_Fmax_T1.Size = New System.Drawing.Size(144, 16)
        Me.Label_Fmax_T1.Text = "Fmax"
        '
        'Label_TFmax_T1
        '
        Me.Label_TFmax_T1.Location = New System.Drawing.Point(154, 374)
        Me.Label_TFmax_T1.Name = "Label_TFmax_T1"
        Me.Label_TFmax_T1.AutoSize = False
        Me.Label_TFmax_T1.Size = New System.Drawing.Size(144, 16)
        Me.Label_TFmax_T1.Text = "TFmax"
        '
        'Label_Favg_T1
        '
        Me.Label_Favg_T1.Location = New System.Drawing.Point(6, 394)
        Me.Label_Favg_T1.Name = "Label_Favg_T1"
        Me.Label_Favg_T1.AutoSize = False
        Me.Label_Favg_T1.Size = New System.Drawing.Size(144, 16)
        Me.Label_Favg_T1.Text = "Favg"
        '
        'Label_Tburn_T1
        '
        Me.Label_Tburn_T1.Location = New System.Drawing.Point(154, 394)
        Me.Label_Tburn_T1.Name = "Label_Tburn_T1"
        Me.Label_Tburn_T1.AutoSize = False
        Me.Label_Tburn_T1.Size = New System.Drawing.Size(144, 16)
        Me.Label_Tburn_T1.Text = "Tburn"
        '
        'Label_Isp_T1
        '
        Me.Label_Isp_T1.Location = New System.Drawing.Point(6, 414)
        Me.Label_Isp_T1.Name = "Label_Isp_T1"
        Me.Label_Isp_T1.AutoSize = False
        Me.Label_Isp_T1.Size = New System.Drawing.Size(144, 16)
        Me.Label_Isp_T1.Text = "Isp"
        '
        'Label_Ito_T1
        '
        Me.Label_Ito_T1.Location = New System.Drawing.Point(154, 414)
        Me.Label_Ito_T1.Name = "Label_Ito_T1"
        Me.Label_Ito_T1.AutoSize = False
        Me.Label_Ito_T1.Size = New System.Drawing.Size(144, 16)
        Me.Label_Ito_T1.Text = "Ito"
        '
        'Label_Mgr_T1
        '
        Me.Label_Mgr_T1.Location = New System.Drawing.Point(6, 434)
        Me.Label_Mgr_T1.Name = "Label_Mgr_T1"
        Me.Label_Mgr_T1.AutoSize = False
        Me.Label_Mgr_T1.Size = New System.Drawing.Size(144, 16)
        Me.Label_Mgr_T1.Text = "Mgr"
        '
        'Label_CLASS_T1
        '
        Me.Label_CLASS_T1.Location = New System.Drawing.Point(154, 434)
        Me.Label_CLASS_T1.Name = "Label_CLASS_T1"
        Me.Label_CLASS_T1.AutoSize = False
        Me.Label_CLASS_T1.Size = New System.Drawing.Size(144, 16)
        Me.Label_CLASS_T1.Text = "CLASS"
        '
        'Label_M_LEVEL_T1
        '
        Me.Label_M_LEVEL_T1.Location = New System.Drawing.Point(6, 454)
        Me.Label_M_LEVEL_T1.Name = "Label_M_LEVEL_T1"
        Me.Label_M_LEVEL_T1.AutoSize = False
        Me.Label_M_LEVEL_T1.Size = New System.Drawing.Size(292, 16)
        Me.Label_M_LEVEL_T1.Text = "LEVEL"
        '
        'TextBox_INPUT_T1
        '
        Me.TextBox_INPUT_T1.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_INPUT_T1.Name = "TextBox_INPUT_T1"
        Me.TextBox_INPUT_T1.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_INPUT_T1.Multiline = True
        Me.TextBox_INPUT_T1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_OUTPUT_T1
        '
        Me.TextBox_OUTPUT_T1.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_OUTPUT_T1.Name = "TextBox_OUTPUT_T1"
        Me.TextBox_OUTPUT_T1.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_OUTPUT_T1.Multiline = True
        Me.TextBox_OUTPUT_T1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_T1
        '
        ChartArea5.Name = "ChartArea_T1"
        ChartArea5.Visible = False
        Me.Chart_T1.ChartAreas.Add(ChartArea5)
        Me.Chart_T1.Location = New System.Drawing.Point(512, 6)
        Me.Chart_T1.Name = "Chart_T1"
        Me.Chart_T1.Size = New System.Drawing.Size(672, 696)
        Series13.ChartArea = "ChartArea_T1"
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series13.Name = "T1_CHA"
        Me.Chart_T1.Series.Add(Series13)
        Series14.ChartArea = "ChartArea_T1"
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series14.Name = "T1_CHB"
        Me.Chart_T1.Series.Add(Series14)
        Series15.ChartArea = "ChartArea_T1"
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series15.Name = "T1_CHC"
        Me.Chart_T1.Series.Add(Series15)
        Series16.ChartArea = "ChartArea_T1"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series16.Name = "T1_CHT"
        Me.Chart_T1.Series.Add(Series16)
        Series17.ChartArea = "ChartArea_T1"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series17.Name = "START"
        Me.Chart_T1.Series.Add(Series17)
        Series18.ChartArea = "ChartArea_T1"
        Series18.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series18.Name = "END"
        Me.Chart_T1.Series.Add(Series18)
        '
        'Button_OPEN_T2
        '
        Me.Button_OPEN_T2.Location = New System.Drawing.Point(6, 6)
        Me.Button_OPEN_T2.Name = "Button_OPEN_T2"
        Me.Button_OPEN_T2.Size = New System.Drawing.Size(70, 25)
        Me.Button_OPEN_T2.Text = "OPEN"
        Me.Button_OPEN_T2.UseVisualStyleBackColor = True
        '
        'Button_PLOT_T2
        '
        Me.Button_PLOT_T2.Location = New System.Drawing.Point(80, 6)
        Me.Button_PLOT_T2.Name = "Button_PLOT_T2"
        Me.Button_PLOT_T2.Size = New System.Drawing.Size(70, 25)
        Me.Button_PLOT_T2.Text = "PLOT"
        Me.Button_PLOT_T2.UseVisualStyleBackColor = True
        '
        'Button_RESET_T2
        '
        Me.Button_RESET_T2.Location = New System.Drawing.Point(154, 6)
        Me.Button_RESET_T2.Name = "Button_RESET_T2"
        Me.Button_RESET_T2.Size = New System.Drawing.Size(70, 25)
        Me.Button_RESET_T2.Text = "RESET"
        Me.Button_RESET_T2.UseVisualStyleBackColor = True
        '
        'Button_IMG_T2
        '
        Me.Button_IMG_T2.Location = New System.Drawing.Point(228, 6)
        Me.Button_IMG_T2.Name = "Button_IMG_T2"
        Me.Button_IMG_T2.Size = New System.Drawing.Size(70, 25)
        Me.Button_IMG_T2.Text = "IMAGE"
        Me.Button_IMG_T2.UseVisualStyleBackColor = True
        '
        'Button_ENG_T2
        '
        Me.Button_ENG_T2.Location = New System.Drawing.Point(6, 36)
        Me.Button_ENG_T2.Name = "Button_ENG_T2"
        Me.Button_ENG_T2.Size = New System.Drawing.Size(70, 25)
        Me.Button_ENG_T2.Text = "ENG"
        Me.Button_ENG_T2.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA_T2
        '
        Me.CheckBox_CHA_T2.Location = New System.Drawing.Point(80, 38)
        Me.CheckBox_CHA_T2.Name = "CheckBox_CHA_T2"
        Me.CheckBox_CHA_T2.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHA_T2.Text = "CHA"
        '
        'CheckBox_CHB_T2
        '
        Me.CheckBox_CHB_T2.Location = New System.Drawing.Point(135, 38)
        Me.CheckBox_CHB_T2.Name = "CheckBox_CHB_T2"
        Me.CheckBox_CHB_T2.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHB_T2.Text = "CHB"
        '
        'CheckBox_CHC_T2
        '
        Me.CheckBox_CHC_T2.Location = New System.Drawing.Point(190, 38)
        Me.CheckBox_CHC_T2.Name = "CheckBox_CHC_T2"
        Me.CheckBox_CHC_T2.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHC_T2.Text = "CHC"
        '
        'CheckBox_CHT_T2
        '
        Me.CheckBox_CHT_T2.Location = New System.Drawing.Point(245, 38)
        Me.CheckBox_CHT_T2.Name = "CheckBox_CHT_T2"
        Me.CheckBox_CHT_T2.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHT_T2.Text = "CHT"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(6, 66)
        Me.Label22.Name = "Label22"
        Me.Label22.AutoSize = False
        Me.Label22.Size = New System.Drawing.Size(292, 16)
        Me.Label22.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_TEST_NAME_T2
        '
        Me.TextBox_TEST_NAME_T2.Location = New System.Drawing.Point(6, 84)
        Me.TextBox_TEST_NAME_T2.Name = "TextBox_TEST_NAME_T2"
        Me.TextBox_TEST_NAME_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TEST_N_T2
        '
        Me.TextBox_TEST_N_T2.Location = New System.Drawing.Point(80, 84)
        Me.TextBox_TEST_N_T2.Name = "TextBox_TEST_N_T2"
        Me.TextBox_TEST_N_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_MGR_T2
        '
        Me.TextBox_MGR_T2.Location = New System.Drawing.Point(154, 84)
        Me.TextBox_MGR_T2.Name = "TextBox_MGR_T2"
        Me.TextBox_MGR_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TRIG_PORT_T2
        '
        Me.TextBox_TRIG_PORT_T2.Location = New System.Drawing.Point(228, 84)
        Me.TextBox_TRIG_PORT_T2.Name = "TextBox_TRIG_PORT_T2"
        Me.TextBox_TRIG_PORT_T2.Size = New System.Drawing.Size(70, 20)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 112)
        Me.Label20.Name = "Label20"
        Me.Label20.AutoSize = False
        Me.Label20.Size = New System.Drawing.Size(292, 16)
        Me.Label20.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_COEF_A_T2
        '
        Me.TextBox_COEF_A_T2.Location = New System.Drawing.Point(6, 130)
        Me.TextBox_COEF_A_T2.Name = "TextBox_COEF_A_T2"
        Me.TextBox_COEF_A_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_B_T2
        '
        Me.TextBox_COEF_B_T2.Location = New System.Drawing.Point(80, 130)
        Me.TextBox_COEF_B_T2.Name = "TextBox_COEF_B_T2"
        Me.TextBox_COEF_B_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_C_T2
        '
        Me.TextBox_COEF_C_T2.Location = New System.Drawing.Point(154, 130)
        Me.TextBox_COEF_C_T2.Name = "TextBox_COEF_C_T2"
        Me.TextBox_COEF_C_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_T_T2
        '
        Me.TextBox_COEF_T_T2.Location = New System.Drawing.Point(228, 130)
        Me.TextBox_COEF_T_T2.Name = "TextBox_COEF_T_T2"
        Me.TextBox_COEF_T_T2.Size = New System.Drawing.Size(70, 20)
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(6, 158)
        Me.Label29.Name = "Label29"
        Me.Label29.AutoSize = False
        Me.Label29.Size = New System.Drawing.Size(292, 16)
        Me.Label29.Text = "Xmin             Xmax             Ymin             Ymax"
        '
        'TextBox_Xmin_T2
        '
        Me.TextBox_Xmin_T2.Location = New System.Drawing.Point(6, 176)
        Me.TextBox_Xmin_T2.Name = "TextBox_Xmin_T2"
        Me.TextBox_Xmin_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Xmax_T2
        '
        Me.TextBox_Xmax_T2.Location = New System.Drawing.Point(80, 176)
        Me.TextBox_Xmax_T2.Name = "TextBox_Xmax_T2"
        Me.TextBox_Xmax_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymin_T2
        '
        Me.TextBox_Ymin_T2.Location = New System.Drawing.Point(154, 176)
        Me.TextBox_Ymin_T2.Name = "TextBox_Ymin_T2"
        Me.TextBox_Ymin_T2.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymax_T2
        '
        Me.TextBox_Ymax_T2.Location = New System.Drawing.Point(228, 176)
        Me.TextBox_Ymax_T2.Name = "TextBox_Ymax_T2"
        Me.TextBox_Ymax_T2.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_WAIVER_T2
        '
        Me.CheckBox_WAIVER_T2.Location = New System.Drawing.Point(6, 206)
        Me.CheckBox_WAIVER_T2.Name = "CheckBox_WAIVER_T2"
        Me.CheckBox_WAIVER_T2.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_WAIVER_T2.Text = "WAIVER"
        '
        'TextBox_WAIVER_T2
        '
        Me.TextBox_WAIVER_T2.Location = New System.Drawing.Point(90, 204)
        Me.TextBox_WAIVER_T2.Name = "TextBox_WAIVER_T2"
        Me.TextBox_WAIVER_T2.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_WAIVER_T2.Text = "0.5"
        '
        'CheckBox_INCREMENTAL_T2
        '
        Me.CheckBox_INCREMENTAL_T2.Location = New System.Drawing.Point(150, 206)
        Me.CheckBox_INCREMENTAL_T2.Name = "CheckBox_INCREMENTAL_T2"
        Me.CheckBox_INCREMENTAL_T2.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_INCREMENTAL_T2.Text = "INCREMENTAL"
        Me.CheckBox_INCREMENTAL_T2.Checked = True
        Me.CheckBox_INCREMENTAL_T2.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_INCREMENTS_T2
        '
        Me.TextBox_INCREMENTS_T2.Location = New System.Drawing.Point(254, 204)
        Me.TextBox_INCREMENTS_T2.Name = "TextBox_INCREMENTS_T2"
        Me.TextBox_INCREMENTS_T2.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_INCREMENTS_T2.Text = "3"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 235)
        Me.Label19.Name = "Label19"
        Me.Label19.AutoSize = False
        Me.Label19.Size = New System.Drawing.Size(100, 16)
        Me.Label19.Text = "STEADY STATE"
        '
        'TextBox_STEADY_STATE_T2
        '
        Me.TextBox_STEADY_STATE_T2.Location = New System.Drawing.Point(110, 232)
        Me.TextBox_STEADY_STATE_T2.Name = "TextBox_STEADY_STATE_T2"
        Me.TextBox_STEADY_STATE_T2.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_STEADY_STATE_T2.Text = "0.25"
        '
        'CheckBox_X_MajorGrid_T2
        '
        Me.CheckBox_X_MajorGrid_T2.Location = New System.Drawing.Point(6, 262)
        Me.CheckBox_X_MajorGrid_T2.Name = "CheckBox_X_MajorGrid_T2"
        Me.CheckBox_X_MajorGrid_T2.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid_T2.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid_T2
        '
        Me.CheckBox_X_MinorGrid_T2.Location = New System.Drawing.Point(80, 262)
        Me.CheckBox_X_MinorGrid_T2.Name = "CheckBox_X_MinorGrid_T2"
        Me.CheckBox_X_MinorGrid_T2.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid_T2.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid_T2
        '
        Me.CheckBox_Y_MajorGrid_T2.Location = New System.Drawing.Point(154, 262)
        Me.CheckBox_Y_MajorGrid_T2.Name = "CheckBox_Y_MajorGrid_T2"
        Me.CheckBox_Y_MajorGrid_T2.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid_T2.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid_T2
        '
        Me.CheckBox_Y_MinorGrid_T2.Location = New System.Drawing.Point(228, 262)
        Me.CheckBox_Y_MinorGrid_T2.Name = "CheckBox_Y_MinorGrid_T2"
        Me.CheckBox_Y_MinorGrid_T2.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid_T2.Text = "Y MIN"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(6, 288)
        Me.Label30.Name = "Label30"
        Me.Label30.AutoSize = False
        Me.Label30.Size = New System.Drawing.Size(100, 16)
        Me.Label30.Text = "NOTES"
        '
        'TextBox_NOTES_T2
        '
        Me.TextBox_NOTES_T2.Location = New System.Drawing.Point(6, 306)
        Me.TextBox_NOTES_T2.Name = "TextBox_NOTES_T2"
        Me.TextBox_NOTES_T2.Size = New System.Drawing.Size(292, 60)
        Me.TextBox_NOTES_T2.Multiline = True
        Me.TextBox_NOTES_T2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Fmax_T2
        '
        Me.Label_Fmax_T2.Location = New System.Drawing.Point(6, 374)
        Me.Label_Fmax_T2.Name = "Label_Fmax_T2"
        Me.Label_Fmax_T2.AutoSize = False
        Me.Label_Fmax_T2.Size = New System.Drawing.Size(144, 16)
        Me.Label_Fmax_T2.Text = "Fmax"
        '
        'Label_TFmax_T2
        '
        Me.Label_TFmax_T2.Location = New System.Drawing.Point(154, 374)
        Me.Label_TFmax_T2.Name = "Label_TFmax_T2"
        Me.Label_TFmax_T2.AutoSize = False
        Me.Label_TFmax_T2.Size = New System.Drawing.Size(144, 16)
        Me.Label_TFmax_T2.Text = "TFmax"
        '
        'Label_Favg_T2
        '
        Me.Label_Favg_T2.Location = New System.Drawing.Point(6, 394)
        Me.Label_Favg_T2.Name = "Label_Favg_T2"
        Me.Label_Favg_T2.AutoSize = False
        Me.Label_Favg_T2.Size = New System.Drawing.Size(144, 16)
        Me.Label_Favg_T2.Text = "Favg"
        '
        'Label_Tburn_T2
        '
        Me.Label_Tburn_T2.Location = New System.Drawing.Point(154, 394)
        Me.Label_Tburn_T2.Name = "Label_Tburn_T2"
        Me.Label_Tburn_T2.AutoSize = False
        Me.Label_Tburn_T2.Size = New System.Drawing.Size(144, 16)
        Me.Label_Tburn_T2.Text = "Tburn"
        '
        'Label_Isp_T2
        '
        Me.Label_Isp_T2.Location = New System.Drawing.Point(6, 414)
        Me.Label_Isp_T2.Name = "Label_Isp_T2"
        Me.Label_Isp_T2.AutoSize = False
        Me.Label_Isp_T2.Size = New System.Drawing.Size(144, 16)
        Me.Label_Isp_T2.Text = "Isp"
        '
        'Label_Ito_T2
        '
        Me.Label_Ito_T2.Location = New System.Drawing.Point(154, 414)
        Me.Label_Ito_T2.Name = "Label_Ito_T2"
        Me.Label_Ito_T2.AutoSize = False
        Me.Label_Ito_T2.Size = New System.Drawing.Size(144, 16)
        Me.Label_Ito_T2.Text = "Ito"
        '
        'Label_Mgr_T2
        '
        Me.Label_Mgr_T2.Location = New System.Drawing.Point(6, 434)
        Me.Label_Mgr_T2.Name = "Label_Mgr_T2"
        Me.Label_Mgr_T2.AutoSize = False
        Me.Label_Mgr_T2.Size = New System.Drawing.Size(144, 16)
        Me.Label_Mgr_T2.Text = "Mgr"
        '
        'Label_CLASS_T2
        '
        Me.Label_CLASS_T2.Location = New System.Drawing.Point(154, 434)
        Me.Label_CLASS_T2.Name = "Label_CLASS_T2"
        Me.Label_CLASS_T2.AutoSize = False
        Me.Label_CLASS_T2.Size = New System.Drawing.Size(144, 16)
        Me.Label_CLASS_T2.Text = "CLASS"
        '
        'Label_M_LEVEL_T2
        '
        Me.Label_M_LEVEL_T2.Location = New System.Drawing.Point(6, 454)
        Me.Label_M_LEVEL_T2.Name = "Label_M_LEVEL_T2"
        Me.Label_M_LEVEL_T2.AutoSize = False
        Me.Label_M_LEVEL_T2.Size = New System.Drawing.Size(292, 16)
        Me.Label_M_LEVEL_T2.Text = "LEVEL"
        '
        'TextBox_INPUT_T2
        '
        Me.TextBox_INPUT_T2.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_INPUT_T2.Name = "TextBox_INPUT_T2"
        Me.TextBox_INPUT_T2.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_INPUT_T2.Multiline = True
        Me.TextBox_INPUT_T2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_OUTPUT_T2
        '
        Me.TextBox_OUTPUT_T2.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_OUTPUT_T2.Name = "TextBox_OUTPUT_T2"
        Me.TextBox_OUTPUT_T2.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_OUTPUT_T2.Multiline = True
        Me.TextBox_OUTPUT_T2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_T2
        '
        ChartArea6.Name = "ChartArea_T2"
        ChartArea6.Visible = False
        Me.Chart_T2.ChartAreas.Add(ChartArea6)
        Me.Chart_T2.Location = New System.Drawing.Point(512, 6)
        Me.Chart_T2.Name = "Chart_T2"
        Me.Chart_T2.Size = New System.Drawing.Size(672, 696)
        Series19.ChartArea = "ChartArea_T2"
        Series19.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series19.Name = "T2_CHA"
        Me.Chart_T2.Series.Add(Series19)
        Series20.ChartArea = "ChartArea_T2"
        Series20.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series20.Name = "T2_CHB"
        Me.Chart_T2.Series.Add(Series20)
        Series21.ChartArea = "ChartArea_T2"
        Series21.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series21.Name = "T2_CHC"
        Me.Chart_T2.Series.Add(Series21)
        Series22.ChartArea = "ChartArea_T2"
        Series22.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series22.Name = "T2_CHT"
        Me.Chart_T2.Series.Add(Series22)
        Series23.ChartArea = "ChartArea_T2"
        Series23.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series23.Name = "START"
        Me.Chart_T2.Series.Add(Series23)
        Series24.ChartArea = "ChartArea_T2"
        Series24.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series24.Name = "END"
        Me.Chart_T2.Series.Add(Series24)
        '
        'Button_OPEN_T3
        '
        Me.Button_OPEN_T3.Location = New System.Drawing.Point(6, 6)
        Me.Button_OPEN_T3.Name = "Button_OPEN_T3"
        Me.Button_OPEN_T3.Size = New System.Drawing.Size(70, 25)
        Me.Button_OPEN_T3.Text = "OPEN"
        Me.Button_OPEN_T3.UseVisualStyleBackColor = True
        '
        'Button_PLOT_T3
        '
        Me.Button_PLOT_T3.Location = New System.Drawing.Point(80, 6)
        Me.Button_PLOT_T3.Name = "Button_PLOT_T3"
        Me.Button_PLOT_T3.Size = New System.Drawing.Size(70, 25)
        Me.Button_PLOT_T3.Text = "PLOT"
        Me.Button_PLOT_T3.UseVisualStyleBackColor = True
        '
        'Button_RESET_T3
        '
        Me.Button_RESET_T3.Location = New System.Drawing.Point(154, 6)
        Me.Button_RESET_T3.Name = "Button_RESET_T3"
        Me.Button_RESET_T3.Size = New System.Drawing.Size(70, 25)
        Me.Button_RESET_T3.Text = "RESET"
        Me.Button_RESET_T3.UseVisualStyleBackColor = True
        '
        'Button_IMG_T3
        '
        Me.Button_IMG_T3.Location = New System.Drawing.Point(228, 6)
        Me.Button_IMG_T3.Name = "Button_IMG_T3"
        Me.Button_IMG_T3.Size = New System.Drawing.Size(70, 25)
        Me.Button_IMG_T3.Text = "IMAGE"
        Me.Button_IMG_T3.UseVisualStyleBackColor = True
        '
        'Button_ENG_T3
        '
        Me.Button_ENG_T3.Location = New System.Drawing.Point(6, 36)
        Me.Button_ENG_T3.Name = "Button_ENG_T3"
        Me.Button_ENG_T3.Size = New System.Drawing.Size(70, 25)
        Me.Button_ENG_T3.Text = "ENG"
        Me.Button_ENG_T3.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA_T3
        '
        Me.CheckBox_CHA_T3.Location = New System.Drawing.Point(80, 38)
        Me.CheckBox_CHA_T3.Name = "CheckBox_CHA_T3"
        Me.CheckBox_CHA_T3.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHA_T3.Text = "CHA"
        '
        'CheckBox_CHB_T3
        '
        Me.CheckBox_CHB_T3.Location = New System.Drawing.Point(135, 38)
        Me.CheckBox_CHB_T3.Name = "CheckBox_CHB_T3"
        Me.CheckBox_CHB_T3.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHB_T3.Text = "CHB"
        '
        'CheckBox_CHC_T3
        '
        Me.CheckBox_CHC_T3.Location = New System.Drawing.Point(190, 38)
        Me.CheckBox_CHC_T3.Name = "CheckBox_CHC_T3"
        Me.CheckBox_CHC_T3.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHC_T3.Text = "CHC"
        '
        'CheckBox_CHT_T3
        '
        Me.CheckBox_CHT_T3.Location = New System.Drawing.Point(245, 38)
        Me.CheckBox_CHT_T3.Name = "CheckBox_CHT_T3"
        Me.CheckBox_CHT_T3.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHT_T3.Text = "CHT"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(6, 66)
        Me.Label36.Name = "Label36"
        Me.Label36.AutoSize = False
        Me.Label36.Size = New System.Drawing.Size(292, 16)
        Me.Label36.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_TEST_NAME_T3
        '
        Me.TextBox_TEST_NAME_T3.Location = New System.Drawing.Point(6, 84)
        Me.TextBox_TEST_NAME_T3.Name = "TextBox_TEST_NAME_T3"
        Me.TextBox_TEST_NAME_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TEST_N_T3
        '
        Me.TextBox_TEST_N_T3.Location = New System.Drawing.Point(80, 84)
        Me.TextBox_TEST_N_T3.Name = "TextBox_TEST_N_T3"
        Me.TextBox_TEST_N_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_MGR_T3
        '
        Me.TextBox_MGR_T3.Location = New System.Drawing.Point(154, 84)
        Me.TextBox_MGR_T3.Name = "TextBox_MGR_T3"
        Me.TextBox_MGR_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TRIG_PORT_T3
        '
        Me.TextBox_TRIG_PORT_T3.Location = New System.Drawing.Point(228, 84)
        Me.TextBox_TRIG_PORT_T3.Name = "TextBox_TRIG_PORT_T3"
        Me.TextBox_TRIG_PORT_T3.Size = New System.Drawing.Size(70, 20)
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(6, 112)
        Me.Label34.Name = "Label34"
        Me.Label34.AutoSize = False
        Me.Label34.Size = New System.Drawing.Size(292, 16)
        Me.Label34.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_COEF_A_T3
        '
        Me.TextBox_COEF_A_T3.Location = New System.Drawing.Point(6, 130)
        Me.TextBox_COEF_A_T3.Name = "TextBox_COEF_A_T3"
        Me.TextBox_COEF_A_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_B_T3
        '
        Me.TextBox_COEF_B_T3.Location = New System.Drawing.Point(80, 130)
        Me.TextBox_COEF_B_T3.Name = "TextBox_COEF_B_T3"
        Me.TextBox_COEF_B_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_C_T3
        '
        Me.TextBox_COEF_C_T3.Location = New System.Drawing.Point(154, 130)
        Me.TextBox_COEF_C_T3.Name = "TextBox_COEF_C_T3"
        Me.TextBox_COEF_C_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_T_T3
        '
        Me.TextBox_COEF_T_T3.Location = New System.Drawing.Point(228, 130)
        Me.TextBox_COEF_T_T3.Name = "TextBox_COEF_T_T3"
        Me.TextBox_COEF_T_T3.Size = New System.Drawing.Size(70, 20)
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(6, 158)
        Me.Label43.Name = "Label43"
        Me.Label43.AutoSize = False
        Me.Label43.Size = New System.Drawing.Size(292, 16)
        Me.Label43.Text = "Xmin             Xmax             Ymin             Ymax"
        '
        'TextBox_Xmin_T3
        '
        Me.TextBox_Xmin_T3.Location = New System.Drawing.Point(6, 176)
        Me.TextBox_Xmin_T3.Name = "TextBox_Xmin_T3"
        Me.TextBox_Xmin_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Xmax_T3
        '
        Me.TextBox_Xmax_T3.Location = New System.Drawing.Point(80, 176)
        Me.TextBox_Xmax_T3.Name = "TextBox_Xmax_T3"
        Me.TextBox_Xmax_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymin_T3
        '
        Me.TextBox_Ymin_T3.Location = New System.Drawing.Point(154, 176)
        Me.TextBox_Ymin_T3.Name = "TextBox_Ymin_T3"
        Me.TextBox_Ymin_T3.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymax_T3
        '
        Me.TextBox_Ymax_T3.Location = New System.Drawing.Point(228, 176)
        Me.TextBox_Ymax_T3.Name = "TextBox_Ymax_T3"
        Me.TextBox_Ymax_T3.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_WAIVER_T3
        '
        Me.CheckBox_WAIVER_T3.Location = New System.Drawing.Point(6, 206)
        Me.CheckBox_WAIVER_T3.Name = "CheckBox_WAIVER_T3"
        Me.CheckBox_WAIVER_T3.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_WAIVER_T3.Text = "WAIVER"
        '
        'TextBox_WAIVER_T3
        '
        Me.TextBox_WAIVER_T3.Location = New System.Drawing.Point(90, 204)
        Me.TextBox_WAIVER_T3.Name = "TextBox_WAIVER_T3"
        Me.TextBox_WAIVER_T3.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_WAIVER_T3.Text = "0.5"
        '
        'CheckBox_INCREMENTAL_T3
        '
        Me.CheckBox_INCREMENTAL_T3.Location = New System.Drawing.Point(150, 206)
        Me.CheckBox_INCREMENTAL_T3.Name = "CheckBox_INCREMENTAL_T3"
        Me.CheckBox_INCREMENTAL_T3.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_INCREMENTAL_T3.Text = "INCREMENTAL"
        Me.CheckBox_INCREMENTAL_T3.Checked = True
        Me.CheckBox_INCREMENTAL_T3.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_INCREMENTS_T3
        '
        Me.TextBox_INCREMENTS_T3.Location = New System.Drawing.Point(254, 204)
        Me.TextBox_INCREMENTS_T3.Name = "TextBox_INCREMENTS_T3"
        Me.TextBox_INCREMENTS_T3.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_INCREMENTS_T3.Text = "3"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(6, 235)
        Me.Label33.Name = "Label33"
        Me.Label33.AutoSize = False
        Me.Label33.Size = New System.Drawing.Size(100, 16)
        Me.Label33.Text = "STEADY STATE"
        '
        'TextBox_STEADY_STATE_T3
        '
        Me.TextBox_STEADY_STATE_T3.Location = New System.Drawing.Point(110, 232)
        Me.TextBox_STEADY_STATE_T3.Name = "TextBox_STEADY_STATE_T3"
        Me.TextBox_STEADY_STATE_T3.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_STEADY_STATE_T3.Text = "0.25"
        '
        'CheckBox_X_MajorGrid_T3
        '
        Me.CheckBox_X_MajorGrid_T3.Location = New System.Drawing.Point(6, 262)
        Me.CheckBox_X_MajorGrid_T3.Name = "CheckBox_X_MajorGrid_T3"
        Me.CheckBox_X_MajorGrid_T3.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid_T3.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid_T3
        '
        Me.CheckBox_X_MinorGrid_T3.Location = New System.Drawing.Point(80, 262)
        Me.CheckBox_X_MinorGrid_T3.Name = "CheckBox_X_MinorGrid_T3"
        Me.CheckBox_X_MinorGrid_T3.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid_T3.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid_T3
        '
        Me.CheckBox_Y_MajorGrid_T3.Location = New System.Drawing.Point(154, 262)
        Me.CheckBox_Y_MajorGrid_T3.Name = "CheckBox_Y_MajorGrid_T3"
        Me.CheckBox_Y_MajorGrid_T3.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid_T3.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid_T3
        '
        Me.CheckBox_Y_MinorGrid_T3.Location = New System.Drawing.Point(228, 262)
        Me.CheckBox_Y_MinorGrid_T3.Name = "CheckBox_Y_MinorGrid_T3"
        Me.CheckBox_Y_MinorGrid_T3.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid_T3.Text = "Y MIN"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(6, 288)
        Me.Label44.Name = "Label44"
        Me.Label44.AutoSize = False
        Me.Label44.Size = New System.Drawing.Size(100, 16)
        Me.Label44.Text = "NOTES"
        '
        'TextBox_NOTES_T3
        '
        Me.TextBox_NOTES_T3.Location = New System.Drawing.Point(6, 306)
        Me.TextBox_NOTES_T3.Name = "TextBox_NOTES_T3"
        Me.TextBox_NOTES_T3.Size = New System.Drawing.Size(292, 60)
        Me.TextBox_NOTES_T3.Multiline = True
        Me.TextBox_NOTES_T3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Fmax_T3
        '
        Me.Label_Fmax_T3.Location = New System.Drawing.Point(6, 374)
        Me.Label_Fmax_T3.Name = "Label_Fmax_T3"
        Me.Label_Fmax_T3.AutoSize = False
        Me.Label_Fmax_T3.Size = New System.Drawing.Size(144, 16)
        Me.Label_Fmax_T3.Text = "Fmax"
        '
        'Label_TFmax_T3
        '
        Me.Label_TFmax_T3.Location = New System.Drawing.Point(154, 374)
        Me.Label_TFmax_T3.Name = "Label_TFmax_T3"
        Me.Label_TFmax_T3.AutoSize = False
        Me.Label_TFmax_T3.Size = New System.Drawing.Size(144, 16)
        Me.Label_TFmax_T3.Text = "TFmax"
        '
        'Label_Favg_T3
        '
        Me.Label_Favg_T3.Location = New System.Drawing.Point(6, 394)
        Me.Label_Favg_T3.Name = "Label_Favg_T3"
        Me.Label_Favg_T3.AutoSize = False
        Me.Label_Favg_T3.Size = New System.Drawing.Size(144, 16)
        Me.Label_Favg_T3.Text = "Favg"
        '
        'Label_Tburn_T3
        '
        Me.Label_Tburn_T3.Location = New System.Drawing.Point(154, 394)
        Me.Label_Tburn_T3.Name = "Label_Tburn_T3"
        Me.Label_Tburn_T3.AutoSize = False
        Me.Label_Tburn_T3.Size = New System.Drawing.Size(144, 16)
        Me.Label_Tburn_T3.Text = "Tburn"
        '
        'Label_Isp_T3
        '
        Me.Label_Isp_T3.Location = New System.Drawing.Point(6, 414)
        Me.Label_Isp_T3.Name = "Label_Isp_T3"
        Me.Label_Isp_T3.AutoSize = False
        Me.Label_Isp_T3.Size = New System.Drawing.Size(144, 16)
        Me.Label_Isp_T3.Text = "Isp"
        '
        'Label_Ito_T3
        '
        Me.Label_Ito_T3.Location = New System.Drawing.Point(154, 414)
        Me.Label_Ito_T3.Name = "Label_Ito_T3"
        Me.Label_Ito_T3.AutoSize = False
        Me.Label_Ito_T3.Size = New System.Drawing.Size(144, 16)
        Me.Label_Ito_T3.Text = "Ito"
        '
        'Label_Mgr_T3
        '
        Me.Label_Mgr_T3.Location = New System.Drawing.Point(6, 434)
        Me.Label_Mgr_T3.Name = "Label_Mgr_T3"
        Me.Label_Mgr_T3.AutoSize = False
        Me.Label_Mgr_T3.Size = New System.Drawing.Size(144, 16)
        Me.Label_Mgr_T3.Text = "Mgr"
        '
        'Label_CLASS_T3
        '
        Me.Label_CLASS_T3.Location = New System.Drawing.Point(154, 434)
        Me.Label_CLASS_T3.Name = "Label_CLASS_T3"
        Me.Label_CLASS_T3.AutoSize = False
        Me.Label_CLASS_T3.Size = New System.Drawing.Size(144, 16)
        Me.Label_CLASS_T3.Text = "CLASS"
        '
        'Label_M_LEVEL_T3
        '
        Me.Label_M_LEVEL_T3.Location = New System.Drawing.Point(6, 454)
        Me.Label_M_LEVEL_T3.Name = "Label_M_LEVEL_T3"
        Me.Label_M_LEVEL_T3.AutoSize = False
        Me.Label_M_LEVEL_T3.Size = New System.Drawing.Size(292, 16)
        Me.Label_M_LEVEL_T3.Text = "LEVEL"
        '
        'TextBox_INPUT_T3
        '
        Me.TextBox_INPUT_T3.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_INPUT_T3.Name = "TextBox_INPUT_T3"
        Me.TextBox_INPUT_T3.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_INPUT_T3.Multiline = True
        Me.TextBox_INPUT_T3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_OUTPUT_T3
        '
        Me.TextBox_OUTPUT_T3.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_OUTPUT_T3.Name = "TextBox_OUTPUT_T3"
        Me.TextBox_OUTPUT_T3.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_OUTPUT_T3.Multiline = True
        Me.TextBox_OUTPUT_T3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_T3
        '
        ChartArea7.Name = "ChartArea_T3"
        ChartArea7.Visible = False
        Me.Chart_T3.ChartAreas.Add(ChartArea7)
        Me.Chart_T3.Location = New System.Drawing.Point(512, 6)
        Me.Chart_T3.Name = "Chart_T3"
        Me.Chart_T3.Size = New System.Drawing.Size(672, 696)
        Series25.ChartArea = "ChartArea_T3"
        Series25.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series25.Name = "T3_CHA"
        Me.Chart_T3.Series.Add(Series25)
        Series26.ChartArea = "ChartArea_T3"
        Series26.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series26.Name = "T3_CHB"
        Me.Chart_T3.Series.Add(Series26)
        Series27.ChartArea = "ChartArea_T3"
        Series27.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series27.Name = "T3_CHC"
        Me.Chart_T3.Series.Add(Series27)
        Series28.ChartArea = "ChartArea_T3"
        Series28.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series28.Name = "T3_CHT"
        Me.Chart_T3.Series.Add(Series28)
        Series29.ChartArea = "ChartArea_T3"
        Series29.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series29.Name = "START"
        Me.Chart_T3.Series.Add(Series29)
        Series30.ChartArea = "ChartArea_T3"
        Series30.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series30.Name = "END"
        Me.Chart_T3.Series.Add(Series30)
        '
        'Button_OPEN_T4
        '
        Me.Button_OPEN_T4.Location = New System.Drawing.Point(6, 6)
        Me.Button_OPEN_T4.Name = "Button_OPEN_T4"
        Me.Button_OPEN_T4.Size = New System.Drawing.Size(70, 25)
        Me.Button_OPEN_T4.Text = "OPEN"
        Me.Button_OPEN_T4.UseVisualStyleBackColor = True
        '
        'Button_PLOT_T4
        '
        Me.Button_PLOT_T4.Location = New System.Drawing.Point(80, 6)
        Me.Button_PLOT_T4.Name = "Button_PLOT_T4"
        Me.Button_PLOT_T4.Size = New System.Drawing.Size(70, 25)
        Me.Button_PLOT_T4.Text = "PLOT"
        Me.Button_PLOT_T4.UseVisualStyleBackColor = True
        '
        'Button_RESET_T4
        '
        Me.Button_RESET_T4.Location = New System.Drawing.Point(154, 6)
        Me.Button_RESET_T4.Name = "Button_RESET_T4"
        Me.Button_RESET_T4.Size = New System.Drawing.Size(70, 25)
        Me.Button_RESET_T4.Text = "RESET"
        Me.Button_RESET_T4.UseVisualStyleBackColor = True
        '
        'Button_IMG_T4
        '
        Me.Button_IMG_T4.Location = New System.Drawing.Point(228, 6)
        Me.Button_IMG_T4.Name = "Button_IMG_T4"
        Me.Button_IMG_T4.Size = New System.Drawing.Size(70, 25)
        Me.Button_IMG_T4.Text = "IMAGE"
        Me.Button_IMG_T4.UseVisualStyleBackColor = True
        '
        'Button_ENG_T4
        '
        Me.Button_ENG_T4.Location = New System.Drawing.Point(6, 36)
        Me.Button_ENG_T4.Name = "Button_ENG_T4"
        Me.Button_ENG_T4.Size = New System.Drawing.Size(70, 25)
        Me.Button_ENG_T4.Text = "ENG"
        Me.Button_ENG_T4.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA_T4
        '
        Me.CheckBox_CHA_T4.Location = New System.Drawing.Point(80, 38)
        Me.CheckBox_CHA_T4.Name = "CheckBox_CHA_T4"
        Me.CheckBox_CHA_T4.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHA_T4.Text = "CHA"
        '
        'CheckBox_CHB_T4
        '
        Me.CheckBox_CHB_T4.Location = New System.Drawing.Point(135, 38)
        Me.CheckBox_CHB_T4.Name = "CheckBox_CHB_T4"
        Me.CheckBox_CHB_T4.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHB_T4.Text = "CHB"
        '
        'CheckBox_CHC_T4
        '
        Me.CheckBox_CHC_T4.Location = New System.Drawing.Point(190, 38)
        Me.CheckBox_CHC_T4.Name = "CheckBox_CHC_T4"
        Me.CheckBox_CHC_T4.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHC_T4.Text = "CHC"
        '
        'CheckBox_CHT_T4
        '
        Me.CheckBox_CHT_T4.Location = New System.Drawing.Point(245, 38)
        Me.CheckBox_CHT_T4.Name = "CheckBox_CHT_T4"
        Me.CheckBox_CHT_T4.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHT_T4.Text = "CHT"
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(6, 66)
        Me.Label50.Name = "Label50"
        Me.Label50.AutoSize = False
        Me.Label50.Size = New System.Drawing.Size(292, 16)
        Me.Label50.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_TEST_NAME_T4
        '
        Me.TextBox_TEST_NAME_T4.Location = New System.Drawing.Point(6, 84)
        Me.TextBox_TEST_NAME_T4.Name = "TextBox_TEST_NAME_T4"
        Me.TextBox_TEST_NAME_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TEST_N_T4
        '
        Me.TextBox_TEST_N_T4.Location = New System.Drawing.Point(80, 84)
        Me.TextBox_TEST_N_T4.Name = "TextBox_TEST_N_T4"
        Me.TextBox_TEST_N_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_MGR_T4
        '
        Me.TextBox_MGR_T4.Location = New System.Drawing.Point(154, 84)
        Me.TextBox_MGR_T4.Name = "TextBox_MGR_T4"
        Me.TextBox_MGR_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TRIG_PORT_T4
        '
        Me.TextBox_TRIG_PORT_T4.Location = New System.Drawing.Point(228, 84)
        Me.TextBox_TRIG_PORT_T4.Name = "TextBox_TRIG_PORT_T4"
        Me.TextBox_TRIG_PORT_T4.Size = New System.Drawing.Size(70, 20)
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(6, 112)
        Me.Label48.Name = "Label48"
        Me.Label48.AutoSize = False
        Me.Label48.Size = New System.Drawing.Size(292, 16)
        Me.Label48.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_COEF_A_T4
        '
        Me.TextBox_COEF_A_T4.Location = New System.Drawing.Point(6, 130)
        Me.TextBox_COEF_A_T4.Name = "TextBox_COEF_A_T4"
        Me.TextBox_COEF_A_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_B_T4
        '
        Me.TextBox_COEF_B_T4.Location = New System.Drawing.Point(80, 130)
        Me.TextBox_COEF_B_T4.Name = "TextBox_COEF_B_T4"
        Me.TextBox_COEF_B_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_C_T4
        '
        Me.TextBox_COEF_C_T4.Location = New System.Drawing.Point(154, 130)
        Me.TextBox_COEF_C_T4.Name = "TextBox_COEF_C_T4"
        Me.TextBox_COEF_C_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_T_T4
        '
        Me.TextBox_COEF_T_T4.Location = New System.Drawing.Point(228, 130)
        Me.TextBox_COEF_T_T4.Name = "TextBox_COEF_T_T4"
        Me.TextBox_COEF_T_T4.Size = New System.Drawing.Size(70, 20)
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(6, 158)
        Me.Label57.Name = "Label57"
        Me.Label57.AutoSize = False
        Me.Label57.Size = New System.Drawing.Size(292, 16)
        Me.Label57.Text = "Xmin             Xmax             Ymin             Ymax"
        '
        'TextBox_Xmin_T4
        '
        Me.TextBox_Xmin_T4.Location = New System.Drawing.Point(6, 176)
        Me.TextBox_Xmin_T4.Name = "TextBox_Xmin_T4"
        Me.TextBox_Xmin_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Xmax_T4
        '
        Me.TextBox_Xmax_T4.Location = New System.Drawing.Point(80, 176)
        Me.TextBox_Xmax_T4.Name = "TextBox_Xmax_T4"
        Me.TextBox_Xmax_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymin_T4
        '
        Me.TextBox_Ymin_T4.Location = New System.Drawing.Point(154, 176)
        Me.TextBox_Ymin_T4.Name = "TextBox_Ymin_T4"
        Me.TextBox_Ymin_T4.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymax_T4
        '
        Me.TextBox_Ymax_T4.Location = New System.Drawing.Point(228, 176)
        Me.TextBox_Ymax_T4.Name = "TextBox_Ymax_T4"
        Me.TextBox_Ymax_T4.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_WAIVER_T4
        '
        Me.CheckBox_WAIVER_T4.Location = New System.Drawing.Point(6, 206)
        Me.CheckBox_WAIVER_T4.Name = "CheckBox_WAIVER_T4"
        Me.CheckBox_WAIVER_T4.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_WAIVER_T4.Text = "WAIVER"
        '
        'TextBox_WAIVER_T4
        '
        Me.TextBox_WAIVER_T4.Location = New System.Drawing.Point(90, 204)
        Me.TextBox_WAIVER_T4.Name = "TextBox_WAIVER_T4"
        Me.TextBox_WAIVER_T4.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_WAIVER_T4.Text = "0.5"
        '
        'CheckBox_INCREMENTAL_T4
        '
        Me.CheckBox_INCREMENTAL_T4.Location = New System.Drawing.Point(150, 206)
        Me.CheckBox_INCREMENTAL_T4.Name = "CheckBox_INCREMENTAL_T4"
        Me.CheckBox_INCREMENTAL_T4.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_INCREMENTAL_T4.Text = "INCREMENTAL"
        Me.CheckBox_INCREMENTAL_T4.Checked = True
        Me.CheckBox_INCREMENTAL_T4.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_INCREMENTS_T4
        '
        Me.TextBox_INCREMENTS_T4.Location = New System.Drawing.Point(254, 204)
        Me.TextBox_INCREMENTS_T4.Name = "TextBox_INCREMENTS_T4"
        Me.TextBox_INCREMENTS_T4.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_INCREMENTS_T4.Text = "3"
        '
        'Label_STEADY_STATE_T4
        '
        Me.Label_STEADY_STATE_T4.Location = New System.Drawing.Point(6, 235)
        Me.Label_STEADY_STATE_T4.Name = "Label_STEADY_STATE_T4"
        Me.Label_STEADY_STATE_T4.AutoSize = False
        Me.Label_STEADY_STATE_T4.Size = New System.Drawing.Size(100, 16)
        Me.Label_STEADY_STATE_T4.Text = "STEADY STATE"
        '
        'TextBox_STEADY_STATE_T4
        '
        Me.TextBox_STEADY_STATE_T4.Location = New System.Drawing.Point(110, 232)
        Me.TextBox_STEADY_STATE_T4.Name = "TextBox_STEADY_STATE_T4"
        Me.TextBox_STEADY_STATE_T4.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_STEADY_STATE_T4.Text = "0.25"
        '
        'CheckBox_X_MajorGrid_T4
        '
        Me.CheckBox_X_MajorGrid_T4.Location = New System.Drawing.Point(6, 262)
        Me.CheckBox_X_MajorGrid_T4.Name = "CheckBox_X_MajorGrid_T4"
        Me.CheckBox_X_MajorGrid_T4.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid_T4.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid_T4
        '
        Me.CheckBox_X_MinorGrid_T4.Location = New System.Drawing.Point(80, 262)
        Me.CheckBox_X_MinorGrid_T4.Name = "CheckBox_X_MinorGrid_T4"
        Me.CheckBox_X_MinorGrid_T4.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid_T4.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid_T4
        '
        Me.CheckBox_Y_MajorGrid_T4.Location = New System.Drawing.Point(154, 262)
        Me.CheckBox_Y_MajorGrid_T4.Name = "CheckBox_Y_MajorGrid_T4"
        Me.CheckBox_Y_MajorGrid_T4.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid_T4.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid_T4
        '
        Me.CheckBox_Y_MinorGrid_T4.Location = New System.Drawing.Point(228, 262)
        Me.CheckBox_Y_MinorGrid_T4.Name = "CheckBox_Y_MinorGrid_T4"
        Me.CheckBox_Y_MinorGrid_T4.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid_T4.Text = "Y MIN"
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(6, 288)
        Me.Label58.Name = "Label58"
        Me.Label58.AutoSize = False
        Me.Label58.Size = New System.Drawing.Size(100, 16)
        Me.Label58.Text = "NOTES"
        '
        'TextBox_NOTES_T4
        '
        Me.TextBox_NOTES_T4.Location = New System.Drawing.Point(6, 306)
        Me.TextBox_NOTES_T4.Name = "TextBox_NOTES_T4"
        Me.TextBox_NOTES_T4.Size = New System.Drawing.Size(292, 60)
        Me.TextBox_NOTES_T4.Multiline = True
        Me.TextBox_NOTES_T4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Fmax_T4
        '
        Me.Label_Fmax_T4.Location = New System.Drawing.Point(6, 374)
        Me.Label_Fmax_T4.Name = "Label_Fmax_T4"
        Me.Label_Fmax_T4.AutoSize = False
        Me.Label_Fmax_T4.Size = New System.Drawing.Size(144, 16)
        Me.Label_Fmax_T4.Text = "Fmax"
        '
        'Label_TFmax_T4
        '
        Me.Label_TFmax_T4.Location = New System.Drawing.Point(154, 374)
        Me.Label_TFmax_T4.Name = "Label_TFmax_T4"
        Me.Label_TFmax_T4.AutoSize = False
        Me.Label_TFmax_T4.Size = New System.Drawing.Size(144, 16)
        Me.Label_TFmax_T4.Text = "TFmax"
        '
        'Label_Favg_T4
        '
        Me.Label_Favg_T4.Location = New System.Drawing.Point(6, 394)
        Me.Label_Favg_T4.Name = "Label_Favg_T4"
        Me.Label_Favg_T4.AutoSize = False
        Me.Label_Favg_T4.Size = New System.Drawing.Size(144, 16)
        Me.Label_Favg_T4.Text = "Favg"
        '
        'Label_Tburn_T4
        '
        Me.Label_Tburn_T4.Location = New System.Drawing.Point(154, 394)
        Me.Label_Tburn_T4.Name = "Label_Tburn_T4"
        Me.Label_Tburn_T4.AutoSize = False
        Me.Label_Tburn_T4.Size = New System.Drawing.Size(144, 16)
        Me.Label_Tburn_T4.Text = "Tburn"
        '
        'Label_Isp_T4
        '
        Me.Label_Isp_T4.Location = New System.Drawing.Point(6, 414)
        Me.Label_Isp_T4.Name = "Label_Isp_T4"
        Me.Label_Isp_T4.AutoSize = False
        Me.Label_Isp_T4.Size = New System.Drawing.Size(144, 16)
        Me.Label_Isp_T4.Text = "Isp"
        '
        'Label_Ito_T4
        '
        Me.Label_Ito_T4.Location = New System.Drawing.Point(154, 414)
        Me.Label_Ito_T4.Name = "Label_Ito_T4"
        Me.Label_Ito_T4.AutoSize = False
        Me.Label_Ito_T4.Size = New System.Drawing.Size(144, 16)
        Me.Label_Ito_T4.Text = "Ito"
        '
        'Label_Mgr_T4
        '
        Me.Label_Mgr_T4.Location = New System.Drawing.Point(6, 434)
        Me.Label_Mgr_T4.Name = "Label_Mgr_T4"
        Me.Label_Mgr_T4.AutoSize = False
        Me.Label_Mgr_T4.Size = New System.Drawing.Size(144, 16)
        Me.Label_Mgr_T4.Text = "Mgr"
        '
        'Label_CLASS_T4
        '
        Me.Label_CLASS_T4.Location = New System.Drawing.Point(154, 434)
        Me.Label_CLASS_T4.Name = "Label_CLASS_T4"
        Me.Label_CLASS_T4.AutoSize = False
        Me.Label_CLASS_T4.Size = New System.Drawing.Size(144, 16)
        Me.Label_CLASS_T4.Text = "CLASS"
        '
        'Label_M_LEVEL_T4
        '
        Me.Label_M_LEVEL_T4.Location = New System.Drawing.Point(6, 454)
        Me.Label_M_LEVEL_T4.Name = "Label_M_LEVEL_T4"
        Me.Label_M_LEVEL_T4.AutoSize = False
        Me.Label_M_LEVEL_T4.Size = New System.Drawing.Size(292, 16)
        Me.Label_M_LEVEL_T4.Text = "LEVEL"
        '
        'TextBox_INPUT_T4
        '
        Me.TextBox_INPUT_T4.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_INPUT_T4.Name = "TextBox_INPUT_T4"
        Me.TextBox_INPUT_T4.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_INPUT_T4.Multiline = True
        Me.TextBox_INPUT_T4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_OUTPUT_T4
        '
        Me.TextBox_OUTPUT_T4.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_OUTPUT_T4.Name = "TextBox_OUTPUT_T4"
        Me.TextBox_OUTPUT_T4.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_OUTPUT_T4.Multiline = True
        Me.TextBox_OUTPUT_T4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_T4
        '
        ChartArea8.Name = "ChartArea_T4"
        ChartArea8.Visible = False
        Me.Chart_T4.ChartAreas.Add(ChartArea8)
        Me.Chart_T4.Location = New System.Drawing.Point(512, 6)
        Me.Chart_T4.Name = "Chart_T4"
        Me.Chart_T4.Size = New System.Drawing.Size(672, 696)
        Series31.ChartArea = "ChartArea_T4"
        Series31.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series31.Name = "T4_CHA"
        Me.Chart_T4.Series.Add(Series31)
        Series32.ChartArea = "ChartArea_T4"
        Series32.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series32.Name = "T4_CHB"
        Me.Chart_T4.Series.Add(Series32)
        Series33.ChartArea = "ChartArea_T4"
        Series33.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series33.Name = "T4_CHC"
        Me.Chart_T4.Series.Add(Series33)
        Series34.ChartArea = "ChartArea_T4"
        Series34.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series34.Name = "T4_CHT"
        Me.Chart_T4.Series.Add(Series34)
        Series35.ChartArea = "ChartArea_T4"
        Series35.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series35.Name = "START"
        Me.Chart_T4.Series.Add(Series35)
        Series36.ChartArea = "ChartArea_T4"
        Series36.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series36.Name = "END"
        Me.Chart_T4.Series.Add(Series36)
        '
        'Button_OPEN_T5
        '
        Me.Button_OPEN_T5.Location = New System.Drawing.Point(6, 6)
        Me.Button_OPEN_T5.Name = "Button_OPEN_T5"
        Me.Button_OPEN_T5.Size = New System.Drawing.Size(70, 25)
        Me.Button_OPEN_T5.Text = "OPEN"
        Me.Button_OPEN_T5.UseVisualStyleBackColor = True
        '
        'Button_PLOT_T5
        '
        Me.Button_PLOT_T5.Location = New System.Drawing.Point(80, 6)
        Me.Button_PLOT_T5.Name = "Button_PLOT_T5"
        Me.Button_PLOT_T5.Size = New System.Drawing.Size(70, 25)
        Me.Button_PLOT_T5.Text = "PLOT"
        Me.Button_PLOT_T5.UseVisualStyleBackColor = True
        '
        'Button_RESET_T5
        '
        Me.Button_RESET_T5.Location = New System.Drawing.Point(154, 6)
        Me.Button_RESET_T5.Name = "Button_RESET_T5"
        Me.Button_RESET_T5.Size = New System.Drawing.Size(70, 25)
        Me.Button_RESET_T5.Text = "RESET"
        Me.Button_RESET_T5.UseVisualStyleBackColor = True
        '
        'Button_IMG_T5
        '
        Me.Button_IMG_T5.Location = New System.Drawing.Point(228, 6)
        Me.Button_IMG_T5.Name = "Button_IMG_T5"
        Me.Button_IMG_T5.Size = New System.Drawing.Size(70, 25)
        Me.Button_IMG_T5.Text = "IMAGE"
        Me.Button_IMG_T5.UseVisualStyleBackColor = True
        '
        'Button_ENG_T5
        '
        Me.Button_ENG_T5.Location = New System.Drawing.Point(6, 36)
        Me.Button_ENG_T5.Name = "Button_ENG_T5"
        Me.Button_ENG_T5.Size = New System.Drawing.Size(70, 25)
        Me.Button_ENG_T5.Text = "ENG"
        Me.Button_ENG_T5.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA_T5
        '
        Me.CheckBox_CHA_T5.Location = New System.Drawing.Point(80, 38)
        Me.CheckBox_CHA_T5.Name = "CheckBox_CHA_T5"
        Me.CheckBox_CHA_T5.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHA_T5.Text = "CHA"
        '
        'CheckBox_CHB_T5
        '
        Me.CheckBox_CHB_T5.Location = New System.Drawing.Point(135, 38)
        Me.CheckBox_CHB_T5.Name = "CheckBox_CHB_T5"
        Me.CheckBox_CHB_T5.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHB_T5.Text = "CHB"
        '
        'CheckBox_CHC_T5
        '
        Me.CheckBox_CHC_T5.Location = New System.Drawing.Point(190, 38)
        Me.CheckBox_CHC_T5.Name = "CheckBox_CHC_T5"
        Me.CheckBox_CHC_T5.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHC_T5.Text = "CHC"
        '
        'CheckBox_CHT_T5
        '
        Me.CheckBox_CHT_T5.Location = New System.Drawing.Point(245, 38)
        Me.CheckBox_CHT_T5.Name = "CheckBox_CHT_T5"
        Me.CheckBox_CHT_T5.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHT_T5.Text = "CHT"
        '
        'Label_NAME_T5
        '
        Me.Label_NAME_T5.Location = New System.Drawing.Point(6, 66)
        Me.Label_NAME_T5.Name = "Label_NAME_T5"
        Me.Label_NAME_T5.AutoSize = False
        Me.Label_NAME_T5.Size = New System.Drawing.Size(292, 16)
        Me.Label_NAME_T5.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_TEST_NAME_T5
        '
        Me.TextBox_TEST_NAME_T5.Location = New System.Drawing.Point(6, 84)
        Me.TextBox_TEST_NAME_T5.Name = "TextBox_TEST_NAME_T5"
        Me.TextBox_TEST_NAME_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TEST_N_T5
        '
        Me.TextBox_TEST_N_T5.Location = New System.Drawing.Point(80, 84)
        Me.TextBox_TEST_N_T5.Name = "TextBox_TEST_N_T5"
        Me.TextBox_TEST_N_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_MGR_T5
        '
        Me.TextBox_MGR_T5.Location = New System.Drawing.Point(154, 84)
        Me.TextBox_MGR_T5.Name = "TextBox_MGR_T5"
        Me.TextBox_MGR_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TRIG_PORT_T5
        '
        Me.TextBox_TRIG_PORT_T5.Location = New System.Drawing.Point(228, 84)
        Me.TextBox_TRIG_PORT_T5.Name = "TextBox_TRIG_PORT_T5"
        Me.TextBox_TRIG_PORT_T5.Size = New System.Drawing.Size(70, 20)
        '
        'Label_COEF_T5
        '
        Me.Label_COEF_T5.Location = New System.Drawing.Point(6, 112)
        Me.Label_COEF_T5.Name = "Label_COEF_T5"
        Me.Label_COEF_T5.AutoSize = False
        Me.Label_COEF_T5.Size = New System.Drawing.Size(292, 16)
        Me.Label_COEF_T5.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_COEF_A_T5
        '
        Me.TextBox_COEF_A_T5.Location = New System.Drawing.Point(6, 130)
        Me.TextBox_COEF_A_T5.Name = "TextBox_COEF_A_T5"
        Me.TextBox_COEF_A_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_B_T5
        '
        Me.TextBox_COEF_B_T5.Location = New System.Drawing.Point(80, 130)
        Me.TextBox_COEF_B_T5.Name = "TextBox_COEF_B_T5"
        Me.TextBox_COEF_B_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_C_T5
        '
        Me.TextBox_COEF_C_T5.Location = New System.Drawing.Point(154, 130)
        Me.TextBox_COEF_C_T5.Name = "TextBox_COEF_C_T5"
        Me.TextBox_COEF_C_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_T_T5
        '
        Me.TextBox_COEF_T_T5.Location = New System.Drawing.Point(228, 130)
        Me.TextBox_COEF_T_T5.Name = "TextBox_COEF_T_T5"
        Me.TextBox_COEF_T_T5.Size = New System.Drawing.Size(70, 20)
        '
        'Label_X_Y_T5
        '
        Me.Label_X_Y_T5.Location = New System.Drawing.Point(6, 158)
        Me.Label_X_Y_T5.Name = "Label_X_Y_T5"
        Me.Label_X_Y_T5.AutoSize = False
        Me.Label_X_Y_T5.Size = New System.Drawing.Size(292, 16)
        Me.Label_X_Y_T5.Text = "Xmin             Xmax             Ymin             Ymax"
        '
        'TextBox_Xmin_T5
        '
        Me.TextBox_Xmin_T5.Location = New System.Drawing.Point(6, 176)
        Me.TextBox_Xmin_T5.Name = "TextBox_Xmin_T5"
        Me.TextBox_Xmin_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Xmax_T5
        '
        Me.TextBox_Xmax_T5.Location = New System.Drawing.Point(80, 176)
        Me.TextBox_Xmax_T5.Name = "TextBox_Xmax_T5"
        Me.TextBox_Xmax_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymin_T5
        '
        Me.TextBox_Ymin_T5.Location = New System.Drawing.Point(154, 176)
        Me.TextBox_Ymin_T5.Name = "TextBox_Ymin_T5"
        Me.TextBox_Ymin_T5.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymax_T5
        '
        Me.TextBox_Ymax_T5.Location = New System.Drawing.Point(228, 176)
        Me.TextBox_Ymax_T5.Name = "TextBox_Ymax_T5"
        Me.TextBox_Ymax_T5.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_WAIVER_T5
        '
        Me.CheckBox_WAIVER_T5.Location = New System.Drawing.Point(6, 206)
        Me.CheckBox_WAIVER_T5.Name = "CheckBox_WAIVER_T5"
        Me.CheckBox_WAIVER_T5.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_WAIVER_T5.Text = "WAIVER"
        '
        'TextBox_WAIVER_T5
        '
        Me.TextBox_WAIVER_T5.Location = New System.Drawing.Point(90, 204)
        Me.TextBox_WAIVER_T5.Name = "TextBox_WAIVER_T5"
        Me.TextBox_WAIVER_T5.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_WAIVER_T5.Text = "0.5"
        '
        'CheckBox_INCREMENTAL_T5
        '
        Me.CheckBox_INCREMENTAL_T5.Location = New System.Drawing.Point(150, 206)
        Me.CheckBox_INCREMENTAL_T5.Name = "CheckBox_INCREMENTAL_T5"
        Me.CheckBox_INCREMENTAL_T5.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_INCREMENTAL_T5.Text = "INCREMENTAL"
        Me.CheckBox_INCREMENTAL_T5.Checked = True
        Me.CheckBox_INCREMENTAL_T5.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_INCREMENTS_T5
        '
        Me.TextBox_INCREMENTS_T5.Location = New System.Drawing.Point(254, 204)
        Me.TextBox_INCREMENTS_T5.Name = "TextBox_INCREMENTS_T5"
        Me.TextBox_INCREMENTS_T5.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_INCREMENTS_T5.Text = "3"
        '
        'Label_STEADY_STATE_T5
        '
        Me.Label_STEADY_STATE_T5.Location = New System.Drawing.Point(6, 235)
        Me.Label_STEADY_STATE_T5.Name = "Label_STEADY_STATE_T5"
        Me.Label_STEADY_STATE_T5.AutoSize = False
        Me.Label_STEADY_STATE_T5.Size = New System.Drawing.Size(100, 16)
        Me.Label_STEADY_STATE_T5.Text = "STEADY STATE"
        '
        'TextBox_STEADY_STATE_T5
        '
        Me.TextBox_STEADY_STATE_T5.Location = New System.Drawing.Point(110, 232)
        Me.TextBox_STEADY_STATE_T5.Name = "TextBox_STEADY_STATE_T5"
        Me.TextBox_STEADY_STATE_T5.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_STEADY_STATE_T5.Text = "0.25"
        '
        'CheckBox_X_MajorGrid_T5
        '
        Me.CheckBox_X_MajorGrid_T5.Location = New System.Drawing.Point(6, 262)
        Me.CheckBox_X_MajorGrid_T5.Name = "CheckBox_X_MajorGrid_T5"
        Me.CheckBox_X_MajorGrid_T5.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid_T5.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid_T5
        '
        Me.CheckBox_X_MinorGrid_T5.Location = New System.Drawing.Point(80, 262)
        Me.CheckBox_X_MinorGrid_T5.Name = "CheckBox_X_MinorGrid_T5"
        Me.CheckBox_X_MinorGrid_T5.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid_T5.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid_T5
        '
        Me.CheckBox_Y_MajorGrid_T5.Location = New System.Drawing.Point(154, 262)
        Me.CheckBox_Y_MajorGrid_T5.Name = "CheckBox_Y_MajorGrid_T5"
        Me.CheckBox_Y_MajorGrid_T5.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid_T5.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid_T5
        '
        Me.CheckBox_Y_MinorGrid_T5.Location = New System.Drawing.Point(228, 262)
        Me.CheckBox_Y_MinorGrid_T5.Name = "CheckBox_Y_MinorGrid_T5"
        Me.CheckBox_Y_MinorGrid_T5.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid_T5.Text = "Y MIN"
        '
        'Label_NOTES_T5
        '
        Me.Label_NOTES_T5.Location = New System.Drawing.Point(6, 288)
        Me.Label_NOTES_T5.Name = "Label_NOTES_T5"
        Me.Label_NOTES_T5.AutoSize = False
        Me.Label_NOTES_T5.Size = New System.Drawing.Size(100, 16)
        Me.Label_NOTES_T5.Text = "NOTES"
        '
        'TextBox_NOTES_T5
        '
        Me.TextBox_NOTES_T5.Location = New System.Drawing.Point(6, 306)
        Me.TextBox_NOTES_T5.Name = "TextBox_NOTES_T5"
        Me.TextBox_NOTES_T5.Size = New System.Drawing.Size(292, 60)
        Me.TextBox_NOTES_T5.Multiline = True
        Me.TextBox_NOTES_T5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Fmax_T5
        '
        Me.Label_Fmax_T5.Location = New System.Drawing.Point(6, 374)
        Me.Label_Fmax_T5.Name = "Label_Fmax_T5"
        Me.Label_Fmax_T5.AutoSize = False
        Me.Label_Fmax_T5.Size = New System.Drawing.Size(144, 16)
        Me.Label_Fmax_T5.Text = "Fmax"
        '
        'Label_TFmax_T5
        '
        Me.Label_TFmax_T5.Location = New System.Drawing.Point(154, 374)
        Me.Label_TFmax_T5.Name = "Label_TFmax_T5"
        Me.Label_TFmax_T5.AutoSize = False
        Me.Label_TFmax_T5.Size = New System.Drawing.Size(144, 16)
        Me.Label_TFmax_T5.Text = "TFmax"
        '
        'Label_Favg_T5
        '
        Me.Label_Favg_T5.Location = New System.Drawing.Point(6, 394)
        Me.Label_Favg_T5.Name = "Label_Favg_T5"
        Me.Label_Favg_T5.AutoSize = False
        Me.Label_Favg_T5.Size = New System.Drawing.Size(144, 16)
        Me.Label_Favg_T5.Text = "Favg"
        '
        'Label_Tburn_T5
        '
        Me.Label_Tburn_T5.Location = New System.Drawing.Point(154, 394)
        Me.Label_Tburn_T5.Name = "Label_Tburn_T5"
        Me.Label_Tburn_T5.AutoSize = False
        Me.Label_Tburn_T5.Size = New System.Drawing.Size(144, 16)
        Me.Label_Tburn_T5.Text = "Tburn"
        '
        'Label_Isp_T5
        '
        Me.Label_Isp_T5.Location = New System.Drawing.Point(6, 414)
        Me.Label_Isp_T5.Name = "Label_Isp_T5"
        Me.Label_Isp_T5.AutoSize = False
        Me.Label_Isp_T5.Size = New System.Drawing.Size(144, 16)
        Me.Label_Isp_T5.Text = "Isp"
        '
        'Label_Ito_T5
        '
        Me.Label_Ito_T5.Location = New System.Drawing.Point(154, 414)
        Me.Label_Ito_T5.Name = "Label_Ito_T5"
        Me.Label_Ito_T5.AutoSize = False
        Me.Label_Ito_T5.Size = New System.Drawing.Size(144, 16)
        Me.Label_Ito_T5.Text = "Ito"
        '
        'Label_Mgr_T5
        '
        Me.Label_Mgr_T5.Location = New System.Drawing.Point(6, 434)
        Me.Label_Mgr_T5.Name = "Label_Mgr_T5"
        Me.Label_Mgr_T5.AutoSize = False
        Me.Label_Mgr_T5.Size = New System.Drawing.Size(144, 16)
        Me.Label_Mgr_T5.Text = "Mgr"
        '
        'Label_CLASS_T5
        '
        Me.Label_CLASS_T5.Location = New System.Drawing.Point(154, 434)
        Me.Label_CLASS_T5.Name = "Label_CLASS_T5"
        Me.Label_CLASS_T5.AutoSize = False
        Me.Label_CLASS_T5.Size = New System.Drawing.Size(144, 16)
        Me.Label_CLASS_T5.Text = "CLASS"
        '
        'Label_M_LEVEL_T5
        '
        Me.Label_M_LEVEL_T5.Location = New System.Drawing.Point(6, 454)
        Me.Label_M_LEVEL_T5.Name = "Label_M_LEVEL_T5"
        Me.Label_M_LEVEL_T5.AutoSize = False
        Me.Label_M_LEVEL_T5.Size = New System.Drawing.Size(292, 16)
        Me.Label_M_LEVEL_T5.Text = "LEVEL"
        '
        'TextBox_INPUT_T5
        '
        Me.TextBox_INPUT_T5.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_INPUT_T5.Name = "TextBox_INPUT_T5"
        Me.TextBox_INPUT_T5.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_INPUT_T5.Multiline = True
        Me.TextBox_INPUT_T5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_OUTPUT_T5
        '
        Me.TextBox_OUTPUT_T5.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_OUTPUT_T5.Name = "TextBox_OUTPUT_T5"
        Me.TextBox_OUTPUT_T5.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_OUTPUT_T5.Multiline = True
        Me.TextBox_OUTPUT_T5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_T5
        '
        ChartArea9.Name = "ChartArea_T5"
        ChartArea9.Visible = False
        Me.Chart_T5.ChartAreas.Add(ChartArea9)
        Me.Chart_T5.Location = New System.Drawing.Point(512, 6)
        Me.Chart_T5.Name = "Chart_T5"
        Me.Chart_T5.Size = New System.Drawing.Size(672, 696)
        Series37.ChartArea = "ChartArea_T5"
        Series37.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series37.Name = "T5_CHA"
        Me.Chart_T5.Series.Add(Series37)
        Series38.ChartArea = "ChartArea_T5"
        Series38.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series38.Name = "T5_CHB"
        Me.Chart_T5.Series.Add(Series38)
        Series39.ChartArea = "ChartArea_T5"
        Series39.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series39.Name = "T5_CHC"
        Me.Chart_T5.Series.Add(Series39)
        Series40.ChartArea = "ChartArea_T5"
        Series40.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series40.Name = "T5_CHT"
        Me.Chart_T5.Series.Add(Series40)
        Series41.ChartArea = "ChartArea_T5"
        Series41.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series41.Name = "START"
        Me.Chart_T5.Series.Add(Series41)
        Series42.ChartArea = "ChartArea_T5"
        Series42.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series42.Name = "END"
        Me.Chart_T5.Series.Add(Series42)
        '
        'Button_OPEN_T6
        '
        Me.Button_OPEN_T6.Location = New System.Drawing.Point(6, 6)
        Me.Button_OPEN_T6.Name = "Button_OPEN_T6"
        Me.Button_OPEN_T6.Size = New System.Drawing.Size(70, 25)
        Me.Button_OPEN_T6.Text = "OPEN"
        Me.Button_OPEN_T6.UseVisualStyleBackColor = True
        '
        'Button_PLOT_T6
        '
        Me.Button_PLOT_T6.Location = New System.Drawing.Point(80, 6)
        Me.Button_PLOT_T6.Name = "Button_PLOT_T6"
        Me.Button_PLOT_T6.Size = New System.Drawing.Size(70, 25)
        Me.Button_PLOT_T6.Text = "PLOT"
        Me.Button_PLOT_T6.UseVisualStyleBackColor = True
        '
        'Button_RESET_T6
        '
        Me.Button_RESET_T6.Location = New System.Drawing.Point(154, 6)
        Me.Button_RESET_T6.Name = "Button_RESET_T6"
        Me.Button_RESET_T6.Size = New System.Drawing.Size(70, 25)
        Me.Button_RESET_T6.Text = "RESET"
        Me.Button_RESET_T6.UseVisualStyleBackColor = True
        '
        'Button_IMG_T6
        '
        Me.Button_IMG_T6.Location = New System.Drawing.Point(228, 6)
        Me.Button_IMG_T6.Name = "Button_IMG_T6"
        Me.Button_IMG_T6.Size = New System.Drawing.Size(70, 25)
        Me.Button_IMG_T6.Text = "IMAGE"
        Me.Button_IMG_T6.UseVisualStyleBackColor = True
        '
        'Button_ENG_T6
        '
        Me.Button_ENG_T6.Location = New System.Drawing.Point(6, 36)
        Me.Button_ENG_T6.Name = "Button_ENG_T6"
        Me.Button_ENG_T6.Size = New System.Drawing.Size(70, 25)
        Me.Button_ENG_T6.Text = "ENG"
        Me.Button_ENG_T6.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA_T6
        '
        Me.CheckBox_CHA_T6.Location = New System.Drawing.Point(80, 38)
        Me.CheckBox_CHA_T6.Name = "CheckBox_CHA_T6"
        Me.CheckBox_CHA_T6.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHA_T6.Text = "CHA"
        '
        'CheckBox_CHB_T6
        '
        Me.CheckBox_CHB_T6.Location = New System.Drawing.Point(135, 38)
        Me.CheckBox_CHB_T6.Name = "CheckBox_CHB_T6"
        Me.CheckBox_CHB_T6.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHB_T6.Text = "CHB"
        '
        'CheckBox_CHC_T6
        '
        Me.CheckBox_CHC_T6.Location = New System.Drawing.Point(190, 38)
        Me.CheckBox_CHC_T6.Name = "CheckBox_CHC_T6"
        Me.CheckBox_CHC_T6.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHC_T6.Text = "CHC"
        '
        'CheckBox_CHT_T6
        '
        Me.CheckBox_CHT_T6.Location = New System.Drawing.Point(245, 38)
        Me.CheckBox_CHT_T6.Name = "CheckBox_CHT_T6"
        Me.CheckBox_CHT_T6.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHT_T6.Text = "CHT"
        '
        'Label_NAME_T6
        '
        Me.Label_NAME_T6.Location = New System.Drawing.Point(6, 66)
        Me.Label_NAME_T6.Name = "Label_NAME_T6"
        Me.Label_NAME_T6.AutoSize = False
        Me.Label_NAME_T6.Size = New System.Drawing.Size(292, 16)
        Me.Label_NAME_T6.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_TEST_NAME_T6
        '
        Me.TextBox_TEST_NAME_T6.Location = New System.Drawing.Point(6, 84)
        Me.TextBox_TEST_NAME_T6.Name = "TextBox_TEST_NAME_T6"
        Me.TextBox_TEST_NAME_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TEST_N_T6
        '
        Me.TextBox_TEST_N_T6.Location = New System.Drawing.Point(80, 84)
        Me.TextBox_TEST_N_T6.Name = "TextBox_TEST_N_T6"
        Me.TextBox_TEST_N_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_MGR_T6
        '
        Me.TextBox_MGR_T6.Location = New System.Drawing.Point(154, 84)
        Me.TextBox_MGR_T6.Name = "TextBox_MGR_T6"
        Me.TextBox_MGR_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TRIG_PORT_T6
        '
        Me.TextBox_TRIG_PORT_T6.Location = New System.Drawing.Point(228, 84)
        Me.TextBox_TRIG_PORT_T6.Name = "TextBox_TRIG_PORT_T6"
        Me.TextBox_TRIG_PORT_T6.Size = New System.Drawing.Size(70, 20)
        '
        'Label_COEF_T6
        '
        Me.Label_COEF_T6.Location = New System.Drawing.Point(6, 112)
        Me.Label_COEF_T6.Name = "Label_COEF_T6"
        Me.Label_COEF_T6.AutoSize = False
        Me.Label_COEF_T6.Size = New System.Drawing.Size(292, 16)
        Me.Label_COEF_T6.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_COEF_A_T6
        '
        Me.TextBox_COEF_A_T6.Location = New System.Drawing.Point(6, 130)
        Me.TextBox_COEF_A_T6.Name = "TextBox_COEF_A_T6"
        Me.TextBox_COEF_A_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_B_T6
        '
        Me.TextBox_COEF_B_T6.Location = New System.Drawing.Point(80, 130)
        Me.TextBox_COEF_B_T6.Name = "TextBox_COEF_B_T6"
        Me.TextBox_COEF_B_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_C_T6
        '
        Me.TextBox_COEF_C_T6.Location = New System.Drawing.Point(154, 130)
        Me.TextBox_COEF_C_T6.Name = "TextBox_COEF_C_T6"
        Me.TextBox_COEF_C_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_T_T6
        '
        Me.TextBox_COEF_T_T6.Location = New System.Drawing.Point(228, 130)
        Me.TextBox_COEF_T_T6.Name = "TextBox_COEF_T_T6"
        Me.TextBox_COEF_T_T6.Size = New System.Drawing.Size(70, 20)
        '
        'Label_X_Y_T6
        '
        Me.Label_X_Y_T6.Location = New System.Drawing.Point(6, 158)
        Me.Label_X_Y_T6.Name = "Label_X_Y_T6"
        Me.Label_X_Y_T6.AutoSize = False
        Me.Label_X_Y_T6.Size = New System.Drawing.Size(292, 16)
        Me.Label_X_Y_T6.Text = "Xmin             Xmax             Ymin             Ymax"
        '
        'TextBox_Xmin_T6
        '
        Me.TextBox_Xmin_T6.Location = New System.Drawing.Point(6, 176)
        Me.TextBox_Xmin_T6.Name = "TextBox_Xmin_T6"
        Me.TextBox_Xmin_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Xmax_T6
        '
        Me.TextBox_Xmax_T6.Location = New System.Drawing.Point(80, 176)
        Me.TextBox_Xmax_T6.Name = "TextBox_Xmax_T6"
        Me.TextBox_Xmax_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymin_T6
        '
        Me.TextBox_Ymin_T6.Location = New System.Drawing.Point(154, 176)
        Me.TextBox_Ymin_T6.Name = "TextBox_Ymin_T6"
        Me.TextBox_Ymin_T6.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymax_T6
        '
        Me.TextBox_Ymax_T6.Location = New System.Drawing.Point(228, 176)
        Me.TextBox_Ymax_T6.Name = "TextBox_Ymax_T6"
        Me.TextBox_Ymax_T6.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_WAIVER_T6
        '
        Me.CheckBox_WAIVER_T6.Location = New System.Drawing.Point(6, 206)
        Me.CheckBox_WAIVER_T6.Name = "CheckBox_WAIVER_T6"
        Me.CheckBox_WAIVER_T6.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_WAIVER_T6.Text = "WAIVER"
        '
        'TextBox_WAIVER_T6
        '
        Me.TextBox_WAIVER_T6.Location = New System.Drawing.Point(90, 204)
        Me.TextBox_WAIVER_T6.Name = "TextBox_WAIVER_T6"
        Me.TextBox_WAIVER_T6.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_WAIVER_T6.Text = "0.5"
        '
        'CheckBox_INCREMENTAL_T6
        '
        Me.CheckBox_INCREMENTAL_T6.Location = New System.Drawing.Point(150, 206)
        Me.CheckBox_INCREMENTAL_T6.Name = "CheckBox_INCREMENTAL_T6"
        Me.CheckBox_INCREMENTAL_T6.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_INCREMENTAL_T6.Text = "INCREMENTAL"
        Me.CheckBox_INCREMENTAL_T6.Checked = True
        Me.CheckBox_INCREMENTAL_T6.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_INCREMENTS_T6
        '
        Me.TextBox_INCREMENTS_T6.Location = New System.Drawing.Point(254, 204)
        Me.TextBox_INCREMENTS_T6.Name = "TextBox_INCREMENTS_T6"
        Me.TextBox_INCREMENTS_T6.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_INCREMENTS_T6.Text = "3"
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(6, 235)
        Me.Label75.Name = "Label75"
        Me.Label75.AutoSize = False
        Me.Label75.Size = New System.Drawing.Size(100, 16)
        Me.Label75.Text = "STEADY STATE"
        '
        'TextBox_STEADY_STATE_T6
        '
        Me.TextBox_STEADY_STATE_T6.Location = New System.Drawing.Point(110, 232)
        Me.TextBox_STEADY_STATE_T6.Name = "TextBox_STEADY_STATE_T6"
        Me.TextBox_STEADY_STATE_T6.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_STEADY_STATE_T6.Text = "0.25"
        '
        'CheckBox_X_MajorGrid_T6
        '
        Me.CheckBox_X_MajorGrid_T6.Location = New System.Drawing.Point(6, 262)
        Me.CheckBox_X_MajorGrid_T6.Name = "CheckBox_X_MajorGrid_T6"
        Me.CheckBox_X_MajorGrid_T6.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid_T6.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid_T6
        '
        Me.CheckBox_X_MinorGrid_T6.Location = New System.Drawing.Point(80, 262)
        Me.CheckBox_X_MinorGrid_T6.Name = "CheckBox_X_MinorGrid_T6"
        Me.CheckBox_X_MinorGrid_T6.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid_T6.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid_T6
        '
        Me.CheckBox_Y_MajorGrid_T6.Location = New System.Drawing.Point(154, 262)
        Me.CheckBox_Y_MajorGrid_T6.Name = "CheckBox_Y_MajorGrid_T6"
        Me.CheckBox_Y_MajorGrid_T6.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid_T6.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid_T6
        '
        Me.CheckBox_Y_MinorGrid_T6.Location = New System.Drawing.Point(228, 262)
        Me.CheckBox_Y_MinorGrid_T6.Name = "CheckBox_Y_MinorGrid_T6"
        Me.CheckBox_Y_MinorGrid_T6.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid_T6.Text = "Y MIN"
        '
        'Label_NOTES_T6
        '
        Me.Label_NOTES_T6.Location = New System.Drawing.Point(6, 288)
        Me.Label_NOTES_T6.Name = "Label_NOTES_T6"
        Me.Label_NOTES_T6.AutoSize = False
        Me.Label_NOTES_T6.Size = New System.Drawing.Size(100, 16)
        Me.Label_NOTES_T6.Text = "NOTES"
        '
        'TextBox_NOTES_T6
        '
        Me.TextBox_NOTES_T6.Location = New System.Drawing.Point(6, 306)
        Me.TextBox_NOTES_T6.Name = "TextBox_NOTES_T6"
        Me.TextBox_NOTES_T6.Size = New System.Drawing.Size(292, 60)
        Me.TextBox_NOTES_T6.Multiline = True
        Me.TextBox_NOTES_T6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Fmax_T6
        '
        Me.Label_Fmax_T6.Location = New System.Drawing.Point(6, 374)
        Me.Label_Fmax_T6.Name = "Label_Fmax_T6"
        Me.Label_Fmax_T6.AutoSize = False
        Me.Label_Fmax_T6.Size = New System.Drawing.Size(144, 16)
        Me.Label_Fmax_T6.Text = "Fmax"
        '
        'Label_TFmax_T6
        '
        Me.Label_TFmax_T6.Location = New System.Drawing.Point(154, 374)
        Me.Label_TFmax_T6.Name = "Label_TFmax_T6"
        Me.Label_TFmax_T6.AutoSize = False
        Me.Label_TFmax_T6.Size = New System.Drawing.Size(144, 16)
        Me.Label_TFmax_T6.Text = "TFmax"
        '
        'Label_Favg_T6
        '
        Me.Label_Favg_T6.Location = New System.Drawing.Point(6, 394)
        Me.Label_Favg_T6.Name = "Label_Favg_T6"
        Me.Label_Favg_T6.AutoSize = False
        Me.Label_Favg_T6.Size = New System.Drawing.Size(144, 16)
        Me.Label_Favg_T6.Text = "Favg"
        '
        'Label_Tburn_T6
        '
        Me.Label_Tburn_T6.Location = New System.Drawing.Point(154, 394)
        Me.Label_Tburn_T6.Name = "Label_Tburn_T6"
        Me.Label_Tburn_T6.AutoSize = False
        Me.Label_Tburn_T6.Size = New System.Drawing.Size(144, 16)
        Me.Label_Tburn_T6.Text = "Tburn"
        '
        'Label_Isp_T6
        '
        Me.Label_Isp_T6.Location = New System.Drawing.Point(6, 414)
        Me.Label_Isp_T6.Name = "Label_Isp_T6"
        Me.Label_Isp_T6.AutoSize = False
        Me.Label_Isp_T6.Size = New System.Drawing.Size(144, 16)
        Me.Label_Isp_T6.Text = "Isp"
        '
        'Label_Ito_T6
        '
        Me.Label_Ito_T6.Location = New System.Drawing.Point(154, 414)
        Me.Label_Ito_T6.Name = "Label_Ito_T6"
        Me.Label_Ito_T6.AutoSize = False
        Me.Label_Ito_T6.Size = New System.Drawing.Size(144, 16)
        Me.Label_Ito_T6.Text = "Ito"
        '
        'Label_Mgr_T6
        '
        Me.Label_Mgr_T6.Location = New System.Drawing.Point(6, 434)
        Me.Label_Mgr_T6.Name = "Label_Mgr_T6"
        Me.Label_Mgr_T6.AutoSize = False
        Me.Label_Mgr_T6.Size = New System.Drawing.Size(144, 16)
        Me.Label_Mgr_T6.Text = "Mgr"
        '
        'Label_CLASS_T6
        '
        Me.Label_CLASS_T6.Location = New System.Drawing.Point(154, 434)
        Me.Label_CLASS_T6.Name = "Label_CLASS_T6"
        Me.Label_CLASS_T6.AutoSize = False
        Me.Label_CLASS_T6.Size = New System.Drawing.Size(144, 16)
        Me.Label_CLASS_T6.Text = "CLASS"
        '
        'Label_M_LEVEL_T6
        '
        Me.Label_M_LEVEL_T6.Location = New System.Drawing.Point(6, 454)
        Me.Label_M_LEVEL_T6.Name = "Label_M_LEVEL_T6"
        Me.Label_M_LEVEL_T6.AutoSize = False
        Me.Label_M_LEVEL_T6.Size = New System.Drawing.Size(292, 16)
        Me.Label_M_LEVEL_T6.Text = "LEVEL"
        '
        'TextBox_INPUT_T6
        '
        Me.TextBox_INPUT_T6.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_INPUT_T6.Name = "TextBox_INPUT_T6"
        Me.TextBox_INPUT_T6.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_INPUT_T6.Multiline = True
        Me.TextBox_INPUT_T6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_OUTPUT_T6
        '
        Me.TextBox_OUTPUT_T6.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_OUTPUT_T6.Name = "TextBox_OUTPUT_T6"
        Me.TextBox_OUTPUT_T6.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_OUTPUT_T6.Multiline = True
        Me.TextBox_OUTPUT_T6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_T6
        '
        ChartArea10.Name = "ChartArea_T6"
        ChartArea10.Visible = False
        Me.Chart_T6.ChartAreas.Add(ChartArea10)
        Me.Chart_T6.Location = New System.Drawing.Point(512, 6)
        Me.Chart_T6.Name = "Chart_T6"
        Me.Chart_T6.Size = New System.Drawing.Size(672, 696)
        Series43.ChartArea = "ChartArea_T6"
        Series43.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series43.Name = "T6_CHA"
        Me.Chart_T6.Series.Add(Series43)
        Series44.ChartArea = "ChartArea_T6"
        Series44.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series44.Name = "T6_CHB"
        Me.Chart_T6.Series.Add(Series44)
        Series45.ChartArea = "ChartArea_T6"
        Series45.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series45.Name = "T6_CHC"
        Me.Chart_T6.Series.Add(Series45)
        Series46.ChartArea = "ChartArea_T6"
        Series46.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series46.Name = "T6_CHT"
        Me.Chart_T6.Series.Add(Series46)
        Series47.ChartArea = "ChartArea_T6"
        Series47.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series47.Name = "START"
        Me.Chart_T6.Series.Add(Series47)
        Series48.ChartArea = "ChartArea_T6"
        Series48.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series48.Name = "END"
        Me.Chart_T6.Series.Add(Series48)
        '
        'Button_OPEN_T7
        '
        Me.Button_OPEN_T7.Location = New System.Drawing.Point(6, 6)
        Me.Button_OPEN_T7.Name = "Button_OPEN_T7"
        Me.Button_OPEN_T7.Size = New System.Drawing.Size(70, 25)
        Me.Button_OPEN_T7.Text = "OPEN"
        Me.Button_OPEN_T7.UseVisualStyleBackColor = True
        '
        'Button_PLOT_T7
        '
        Me.Button_PLOT_T7.Location = New System.Drawing.Point(80, 6)
        Me.Button_PLOT_T7.Name = "Button_PLOT_T7"
        Me.Button_PLOT_T7.Size = New System.Drawing.Size(70, 25)
        Me.Button_PLOT_T7.Text = "PLOT"
        Me.Button_PLOT_T7.UseVisualStyleBackColor = True
        '
        'Button_RESET_T7
        '
        Me.Button_RESET_T7.Location = New System.Drawing.Point(154, 6)
        Me.Button_RESET_T7.Name = "Button_RESET_T7"
        Me.Button_RESET_T7.Size = New System.Drawing.Size(70, 25)
        Me.Button_RESET_T7.Text = "RESET"
        Me.Button_RESET_T7.UseVisualStyleBackColor = True
        '
        'Button_IMG_T7
        '
        Me.Button_IMG_T7.Location = New System.Drawing.Point(228, 6)
        Me.Button_IMG_T7.Name = "Button_IMG_T7"
        Me.Button_IMG_T7.Size = New System.Drawing.Size(70, 25)
        Me.Button_IMG_T7.Text = "IMAGE"
        Me.Button_IMG_T7.UseVisualStyleBackColor = True
        '
        'Button_ENG_T7
        '
        Me.Button_ENG_T7.Location = New System.Drawing.Point(6, 36)
        Me.Button_ENG_T7.Name = "Button_ENG_T7"
        Me.Button_ENG_T7.Size = New System.Drawing.Size(70, 25)
        Me.Button_ENG_T7.Text = "ENG"
        Me.Button_ENG_T7.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA_T7
        '
        Me.CheckBox_CHA_T7.Location = New System.Drawing.Point(80, 38)
        Me.CheckBox_CHA_T7.Name = "CheckBox_CHA_T7"
        Me.CheckBox_CHA_T7.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHA_T7.Text = "CHA"
        '
        'CheckBox_CHB_T7
        '
        Me.CheckBox_CHB_T7.Location = New System.Drawing.Point(135, 38)
        Me.CheckBox_CHB_T7.Name = "CheckBox_CHB_T7"
        Me.CheckBox_CHB_T7.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHB_T7.Text = "CHB"
        '
        'CheckBox_CHC_T7
        '
        Me.CheckBox_CHC_T7.Location = New System.Drawing.Point(190, 38)
        Me.CheckBox_CHC_T7.Name = "CheckBox_CHC_T7"
        Me.CheckBox_CHC_T7.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHC_T7.Text = "CHC"
        '
        'CheckBox_CHT_T7
        '
        Me.CheckBox_CHT_T7.Location = New System.Drawing.Point(245, 38)
        Me.CheckBox_CHT_T7.Name = "CheckBox_CHT_T7"
        Me.CheckBox_CHT_T7.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHT_T7.Text = "CHT"
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(6, 66)
        Me.Label92.Name = "Label92"
        Me.Label92.AutoSize = False
        Me.Label92.Size = New System.Drawing.Size(292, 16)
        Me.Label92.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_TEST_NAME_T7
        '
        Me.TextBox_TEST_NAME_T7.Location = New System.Drawing.Point(6, 84)
        Me.TextBox_TEST_NAME_T7.Name = "TextBox_TEST_NAME_T7"
        Me.TextBox_TEST_NAME_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TEST_N_T7
        '
        Me.TextBox_TEST_N_T7.Location = New System.Drawing.Point(80, 84)
        Me.TextBox_TEST_N_T7.Name = "TextBox_TEST_N_T7"
        Me.TextBox_TEST_N_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_MGR_T7
        '
        Me.TextBox_MGR_T7.Location = New System.Drawing.Point(154, 84)
        Me.TextBox_MGR_T7.Name = "TextBox_MGR_T7"
        Me.TextBox_MGR_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TRIG_PORT_T7
        '
        Me.TextBox_TRIG_PORT_T7.Location = New System.Drawing.Point(228, 84)
        Me.TextBox_TRIG_PORT_T7.Name = "TextBox_TRIG_PORT_T7"
        Me.TextBox_TRIG_PORT_T7.Size = New System.Drawing.Size(70, 20)
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(6, 112)
        Me.Label90.Name = "Label90"
        Me.Label90.AutoSize = False
        Me.Label90.Size = New System.Drawing.Size(292, 16)
        Me.Label90.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_COEF_A_T7
        '
        Me.TextBox_COEF_A_T7.Location = New System.Drawing.Point(6, 130)
        Me.TextBox_COEF_A_T7.Name = "TextBox_COEF_A_T7"
        Me.TextBox_COEF_A_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_B_T7
        '
        Me.TextBox_COEF_B_T7.Location = New System.Drawing.Point(80, 130)
        Me.TextBox_COEF_B_T7.Name = "TextBox_COEF_B_T7"
        Me.TextBox_COEF_B_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_C_T7
        '
        Me.TextBox_COEF_C_T7.Location = New System.Drawing.Point(154, 130)
        Me.TextBox_COEF_C_T7.Name = "TextBox_COEF_C_T7"
        Me.TextBox_COEF_C_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_T_T7
        '
        Me.TextBox_COEF_T_T7.Location = New System.Drawing.Point(228, 130)
        Me.TextBox_COEF_T_T7.Name = "TextBox_COEF_T_T7"
        Me.TextBox_COEF_T_T7.Size = New System.Drawing.Size(70, 20)
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(6, 158)
        Me.Label99.Name = "Label99"
        Me.Label99.AutoSize = False
        Me.Label99.Size = New System.Drawing.Size(292, 16)
        Me.Label99.Text = "Xmin             Xmax             Ymin             Ymax"
        '
        'TextBox_Xmin_T7
        '
        Me.TextBox_Xmin_T7.Location = New System.Drawing.Point(6, 176)
        Me.TextBox_Xmin_T7.Name = "TextBox_Xmin_T7"
        Me.TextBox_Xmin_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Xmax_T7
        '
        Me.TextBox_Xmax_T7.Location = New System.Drawing.Point(80, 176)
        Me.TextBox_Xmax_T7.Name = "TextBox_Xmax_T7"
        Me.TextBox_Xmax_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymin_T7
        '
        Me.TextBox_Ymin_T7.Location = New System.Drawing.Point(154, 176)
        Me.TextBox_Ymin_T7.Name = "TextBox_Ymin_T7"
        Me.TextBox_Ymin_T7.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymax_T7
        '
        Me.TextBox_Ymax_T7.Location = New System.Drawing.Point(228, 176)
        Me.TextBox_Ymax_T7.Name = "TextBox_Ymax_T7"
        Me.TextBox_Ymax_T7.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_WAIVER_T7
        '
        Me.CheckBox_WAIVER_T7.Location = New System.Drawing.Point(6, 206)
        Me.CheckBox_WAIVER_T7.Name = "CheckBox_WAIVER_T7"
        Me.CheckBox_WAIVER_T7.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_WAIVER_T7.Text = "WAIVER"
        '
        'TextBox_WAIVER_T7
        '
        Me.TextBox_WAIVER_T7.Location = New System.Drawing.Point(90, 204)
        Me.TextBox_WAIVER_T7.Name = "TextBox_WAIVER_T7"
        Me.TextBox_WAIVER_T7.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_WAIVER_T7.Text = "0.5"
        '
        'CheckBox_INCREMENTAL_T7
        '
        Me.CheckBox_INCREMENTAL_T7.Location = New System.Drawing.Point(150, 206)
        Me.CheckBox_INCREMENTAL_T7.Name = "CheckBox_INCREMENTAL_T7"
        Me.CheckBox_INCREMENTAL_T7.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_INCREMENTAL_T7.Text = "INCREMENTAL"
        Me.CheckBox_INCREMENTAL_T7.Checked = True
        Me.CheckBox_INCREMENTAL_T7.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_INCREMENTS_T7
        '
        Me.TextBox_INCREMENTS_T7.Location = New System.Drawing.Point(254, 204)
        Me.TextBox_INCREMENTS_T7.Name = "TextBox_INCREMENTS_T7"
        Me.TextBox_INCREMENTS_T7.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_INCREMENTS_T7.Text = "3"
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(6, 235)
        Me.Label89.Name = "Label89"
        Me.Label89.AutoSize = False
        Me.Label89.Size = New System.Drawing.Size(100, 16)
        Me.Label89.Text = "STEADY STATE"
        '
        'TextBox_STEADY_STATE_T7
        '
        Me.TextBox_STEADY_STATE_T7.Location = New System.Drawing.Point(110, 232)
        Me.TextBox_STEADY_STATE_T7.Name = "TextBox_STEADY_STATE_T7"
        Me.TextBox_STEADY_STATE_T7.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_STEADY_STATE_T7.Text = "0.25"
        '
        'CheckBox_X_MajorGrid_T7
        '
        Me.CheckBox_X_MajorGrid_T7.Location = New System.Drawing.Point(6, 262)
        Me.CheckBox_X_MajorGrid_T7.Name = "CheckBox_X_MajorGrid_T7"
        Me.CheckBox_X_MajorGrid_T7.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid_T7.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid_T7
        '
        Me.CheckBox_X_MinorGrid_T7.Location = New System.Drawing.Point(80, 262)
        Me.CheckBox_X_MinorGrid_T7.Name = "CheckBox_X_MinorGrid_T7"
        Me.CheckBox_X_MinorGrid_T7.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid_T7.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid_T7
        '
        Me.CheckBox_Y_MajorGrid_T7.Location = New System.Drawing.Point(154, 262)
        Me.CheckBox_Y_MajorGrid_T7.Name = "CheckBox_Y_MajorGrid_T7"
        Me.CheckBox_Y_MajorGrid_T7.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid_T7.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid_T7
        '
        Me.CheckBox_Y_MinorGrid_T7.Location = New System.Drawing.Point(228, 262)
        Me.CheckBox_Y_MinorGrid_T7.Name = "CheckBox_Y_MinorGrid_T7"
        Me.CheckBox_Y_MinorGrid_T7.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid_T7.Text = "Y MIN"
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(6, 288)
        Me.Label100.Name = "Label100"
        Me.Label100.AutoSize = False
        Me.Label100.Size = New System.Drawing.Size(100, 16)
        Me.Label100.Text = "NOTES"
        '
        'TextBox_NOTES_T7
        '
        Me.TextBox_NOTES_T7.Location = New System.Drawing.Point(6, 306)
        Me.TextBox_NOTES_T7.Name = "TextBox_NOTES_T7"
        Me.TextBox_NOTES_T7.Size = New System.Drawing.Size(292, 60)
        Me.TextBox_NOTES_T7.Multiline = True
        Me.TextBox_NOTES_T7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Fmax_T7
        '
        Me.Label_Fmax_T7.Location = New System.Drawing.Point(6, 374)
        Me.Label_Fmax_T7.Name = "Label_Fmax_T7"
        Me.Label_Fmax_T7.AutoSize = False
        Me.Label_Fmax_T7.Size = New System.Drawing.Size(144, 16)
        Me.Label_Fmax_T7.Text = "Fmax"
        '
        'Label_TFmax_T7
        '
        Me.Label_TFmax_T7.Location = New System.Drawing.Point(154, 374)
        Me.Label_TFmax_T7.Name = "Label_TFmax_T7"
        Me.Label_TFmax_T7.AutoSize = False
        Me.Label_TFmax_T7.Size = New System.Drawing.Size(144, 16)
        Me.Label_TFmax_T7.Text = "TFmax"
        '
        'Label_Favg_T7
        '
        Me.Label_Favg_T7.Location = New System.Drawing.Point(6, 394)
        Me.Label_Favg_T7.Name = "Label_Favg_T7"
        Me.Label_Favg_T7.AutoSize = False
        Me.Label_Favg_T7.Size = New System.Drawing.Size(144, 16)
        Me.Label_Favg_T7.Text = "Favg"
        '
        'Label_Tburn_T7
        '
        Me.Label_Tburn_T7.Location = New System.Drawing.Point(154, 394)
        Me.Label_Tburn_T7.Name = "Label_Tburn_T7"
        Me.Label_Tburn_T7.AutoSize = False
        Me.Label_Tburn_T7.Size = New System.Drawing.Size(144, 16)
        Me.Label_Tburn_T7.Text = "Tburn"
        '
        'Label_Isp_T7
        '
        Me.Label_Isp_T7.Location = New System.Drawing.Point(6, 414)
        Me.Label_Isp_T7.Name = "Label_Isp_T7"
        Me.Label_Isp_T7.AutoSize = False
        Me.Label_Isp_T7.Size = New System.Drawing.Size(144, 16)
        Me.Label_Isp_T7.Text = "Isp"
        '
        'Label_Ito_T7
        '
        Me.Label_Ito_T7.Location = New System.Drawing.Point(154, 414)
        Me.Label_Ito_T7.Name = "Label_Ito_T7"
        Me.Label_Ito_T7.AutoSize = False
        Me.Label_Ito_T7.Size = New System.Drawing.Size(144, 16)
        Me.Label_Ito_T7.Text = "Ito"
        '
        'Label_Mgr_T7
        '
        Me.Label_Mgr_T7.Location = New System.Drawing.Point(6, 434)
        Me.Label_Mgr_T7.Name = "Label_Mgr_T7"
        Me.Label_Mgr_T7.AutoSize = False
        Me.Label_Mgr_T7.Size = New System.Drawing.Size(144, 16)
        Me.Label_Mgr_T7.Text = "Mgr"
        '
        'Label_CLASS_T7
        '
        Me.Label_CLASS_T7.Location = New System.Drawing.Point(154, 434)
        Me.Label_CLASS_T7.Name = "Label_CLASS_T7"
        Me.Label_CLASS_T7.AutoSize = False
        Me.Label_CLASS_T7.Size = New System.Drawing.Size(144, 16)
        Me.Label_CLASS_T7.Text = "CLASS"
        '
        'Label_M_LEVEL_T7
        '
        Me.Label_M_LEVEL_T7.Location = New System.Drawing.Point(6, 454)
        Me.Label_M_LEVEL_T7.Name = "Label_M_LEVEL_T7"
        Me.Label_M_LEVEL_T7.AutoSize = False
        Me.Label_M_LEVEL_T7.Size = New System.Drawing.Size(292, 16)
        Me.Label_M_LEVEL_T7.Text = "LEVEL"
        '
        'TextBox_INPUT_T7
        '
        Me.TextBox_INPUT_T7.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_INPUT_T7.Name = "TextBox_INPUT_T7"
        Me.TextBox_INPUT_T7.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_INPUT_T7.Multiline = True
        Me.TextBox_INPUT_T7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_OUTPUT_T7
        '
        Me.TextBox_OUTPUT_T7.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_OUTPUT_T7.Name = "TextBox_OUTPUT_T7"
        Me.TextBox_OUTPUT_T7.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_OUTPUT_T7.Multiline = True
        Me.TextBox_OUTPUT_T7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_T7
        '
        ChartArea11.Name = "ChartArea_T7"
        ChartArea11.Visible = False
        Me.Chart_T7.ChartAreas.Add(ChartArea11)
        Me.Chart_T7.Location = New System.Drawing.Point(512, 6)
        Me.Chart_T7.Name = "Chart_T7"
        Me.Chart_T7.Size = New System.Drawing.Size(672, 696)
        Series49.ChartArea = "ChartArea_T7"
        Series49.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series49.Name = "T7_CHA"
        Me.Chart_T7.Series.Add(Series49)
        Series50.ChartArea = "ChartArea_T7"
        Series50.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series50.Name = "T7_CHB"
        Me.Chart_T7.Series.Add(Series50)
        Series51.ChartArea = "ChartArea_T7"
        Series51.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series51.Name = "T7_CHC"
        Me.Chart_T7.Series.Add(Series51)
        Series52.ChartArea = "ChartArea_T7"
        Series52.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series52.Name = "T7_CHT"
        Me.Chart_T7.Series.Add(Series52)
        Series53.ChartArea = "ChartArea_T7"
        Series53.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series53.Name = "START"
        Me.Chart_T7.Series.Add(Series53)
        Series54.ChartArea = "ChartArea_T7"
        Series54.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series54.Name = "END"
        Me.Chart_T7.Series.Add(Series54)
        '
        'Button_OPEN_T8
        '
        Me.Button_OPEN_T8.Location = New System.Drawing.Point(6, 6)
        Me.Button_OPEN_T8.Name = "Button_OPEN_T8"
        Me.Button_OPEN_T8.Size = New System.Drawing.Size(70, 25)
        Me.Button_OPEN_T8.Text = "OPEN"
        Me.Button_OPEN_T8.UseVisualStyleBackColor = True
        '
        'Button_PLOT_T8
        '
        Me.Button_PLOT_T8.Location = New System.Drawing.Point(80, 6)
        Me.Button_PLOT_T8.Name = "Button_PLOT_T8"
        Me.Button_PLOT_T8.Size = New System.Drawing.Size(70, 25)
        Me.Button_PLOT_T8.Text = "PLOT"
        Me.Button_PLOT_T8.UseVisualStyleBackColor = True
        '
        'Button_RESET_T8
        '
        Me.Button_RESET_T8.Location = New System.Drawing.Point(154, 6)
        Me.Button_RESET_T8.Name = "Button_RESET_T8"
        Me.Button_RESET_T8.Size = New System.Drawing.Size(70, 25)
        Me.Button_RESET_T8.Text = "RESET"
        Me.Button_RESET_T8.UseVisualStyleBackColor = True
        '
        'Button_IMG_T8
        '
        Me.Button_IMG_T8.Location = New System.Drawing.Point(228, 6)
        Me.Button_IMG_T8.Name = "Button_IMG_T8"
        Me.Button_IMG_T8.Size = New System.Drawing.Size(70, 25)
        Me.Button_IMG_T8.Text = "IMAGE"
        Me.Button_IMG_T8.UseVisualStyleBackColor = True
        '
        'Button_ENG_T8
        '
        Me.Button_ENG_T8.Location = New System.Drawing.Point(6, 36)
        Me.Button_ENG_T8.Name = "Button_ENG_T8"
        Me.Button_ENG_T8.Size = New System.Drawing.Size(70, 25)
        Me.Button_ENG_T8.Text = "ENG"
        Me.Button_ENG_T8.UseVisualStyleBackColor = True
        '
        'CheckBox_CHA_T8
        '
        Me.CheckBox_CHA_T8.Location = New System.Drawing.Point(80, 38)
        Me.CheckBox_CHA_T8.Name = "CheckBox_CHA_T8"
        Me.CheckBox_CHA_T8.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHA_T8.Text = "CHA"
        '
        'CheckBox_CHB_T8
        '
        Me.CheckBox_CHB_T8.Location = New System.Drawing.Point(135, 38)
        Me.CheckBox_CHB_T8.Name = "CheckBox_CHB_T8"
        Me.CheckBox_CHB_T8.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHB_T8.Text = "CHB"
        '
        'CheckBox_CHC_T8
        '
        Me.CheckBox_CHC_T8.Location = New System.Drawing.Point(190, 38)
        Me.CheckBox_CHC_T8.Name = "CheckBox_CHC_T8"
        Me.CheckBox_CHC_T8.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHC_T8.Text = "CHC"
        '
        'CheckBox_CHT_T8
        '
        Me.CheckBox_CHT_T8.Location = New System.Drawing.Point(245, 38)
        Me.CheckBox_CHT_T8.Name = "CheckBox_CHT_T8"
        Me.CheckBox_CHT_T8.Size = New System.Drawing.Size(52, 20)
        Me.CheckBox_CHT_T8.Text = "CHT"
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(6, 66)
        Me.Label106.Name = "Label106"
        Me.Label106.AutoSize = False
        Me.Label106.Size = New System.Drawing.Size(292, 16)
        Me.Label106.Text = "NAME            TEST N.         Mgr [g]         TRIG. PORT"
        '
        'TextBox_TEST_NAME_T8
        '
        Me.TextBox_TEST_NAME_T8.Location = New System.Drawing.Point(6, 84)
        Me.TextBox_TEST_NAME_T8.Name = "TextBox_TEST_NAME_T8"
        Me.TextBox_TEST_NAME_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TEST_N_T8
        '
        Me.TextBox_TEST_N_T8.Location = New System.Drawing.Point(80, 84)
        Me.TextBox_TEST_N_T8.Name = "TextBox_TEST_N_T8"
        Me.TextBox_TEST_N_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_MGR_T8
        '
        Me.TextBox_MGR_T8.Location = New System.Drawing.Point(154, 84)
        Me.TextBox_MGR_T8.Name = "TextBox_MGR_T8"
        Me.TextBox_MGR_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_TRIG_PORT_T8
        '
        Me.TextBox_TRIG_PORT_T8.Location = New System.Drawing.Point(228, 84)
        Me.TextBox_TRIG_PORT_T8.Name = "TextBox_TRIG_PORT_T8"
        Me.TextBox_TRIG_PORT_T8.Size = New System.Drawing.Size(70, 20)
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(6, 112)
        Me.Label104.Name = "Label104"
        Me.Label104.AutoSize = False
        Me.Label104.Size = New System.Drawing.Size(292, 16)
        Me.Label104.Text = "COEF A          COEF B          COEF C          COEF T"
        '
        'TextBox_COEF_A_T8
        '
        Me.TextBox_COEF_A_T8.Location = New System.Drawing.Point(6, 130)
        Me.TextBox_COEF_A_T8.Name = "TextBox_COEF_A_T8"
        Me.TextBox_COEF_A_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_B_T8
        '
        Me.TextBox_COEF_B_T8.Location = New System.Drawing.Point(80, 130)
        Me.TextBox_COEF_B_T8.Name = "TextBox_COEF_B_T8"
        Me.TextBox_COEF_B_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_C_T8
        '
        Me.TextBox_COEF_C_T8.Location = New System.Drawing.Point(154, 130)
        Me.TextBox_COEF_C_T8.Name = "TextBox_COEF_C_T8"
        Me.TextBox_COEF_C_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_COEF_T_T8
        '
        Me.TextBox_COEF_T_T8.Location = New System.Drawing.Point(228, 130)
        Me.TextBox_COEF_T_T8.Name = "TextBox_COEF_T_T8"
        Me.TextBox_COEF_T_T8.Size = New System.Drawing.Size(70, 20)
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(6, 158)
        Me.Label113.Name = "Label113"
        Me.Label113.AutoSize = False
        Me.Label113.Size = New System.Drawing.Size(292, 16)
        Me.Label113.Text = "Xmin             Xmax             Ymin             Ymax"
        '
        'TextBox_Xmin_T8
        '
        Me.TextBox_Xmin_T8.Location = New System.Drawing.Point(6, 176)
        Me.TextBox_Xmin_T8.Name = "TextBox_Xmin_T8"
        Me.TextBox_Xmin_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Xmax_T8
        '
        Me.TextBox_Xmax_T8.Location = New System.Drawing.Point(80, 176)
        Me.TextBox_Xmax_T8.Name = "TextBox_Xmax_T8"
        Me.TextBox_Xmax_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymin_T8
        '
        Me.TextBox_Ymin_T8.Location = New System.Drawing.Point(154, 176)
        Me.TextBox_Ymin_T8.Name = "TextBox_Ymin_T8"
        Me.TextBox_Ymin_T8.Size = New System.Drawing.Size(70, 20)
        '
        'TextBox_Ymax_T8
        '
        Me.TextBox_Ymax_T8.Location = New System.Drawing.Point(228, 176)
        Me.TextBox_Ymax_T8.Name = "TextBox_Ymax_T8"
        Me.TextBox_Ymax_T8.Size = New System.Drawing.Size(70, 20)
        '
        'CheckBox_WAIVER_T8
        '
        Me.CheckBox_WAIVER_T8.Location = New System.Drawing.Point(6, 206)
        Me.CheckBox_WAIVER_T8.Name = "CheckBox_WAIVER_T8"
        Me.CheckBox_WAIVER_T8.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox_WAIVER_T8.Text = "WAIVER"
        '
        'TextBox_WAIVER_T8
        '
        Me.TextBox_WAIVER_T8.Location = New System.Drawing.Point(90, 204)
        Me.TextBox_WAIVER_T8.Name = "TextBox_WAIVER_T8"
        Me.TextBox_WAIVER_T8.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_WAIVER_T8.Text = "0.5"
        '
        'CheckBox_INCREMENTAL_T8
        '
        Me.CheckBox_INCREMENTAL_T8.Location = New System.Drawing.Point(150, 206)
        Me.CheckBox_INCREMENTAL_T8.Name = "CheckBox_INCREMENTAL_T8"
        Me.CheckBox_INCREMENTAL_T8.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_INCREMENTAL_T8.Text = "INCREMENTAL"
        Me.CheckBox_INCREMENTAL_T8.Checked = True
        Me.CheckBox_INCREMENTAL_T8.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'TextBox_INCREMENTS_T8
        '
        Me.TextBox_INCREMENTS_T8.Location = New System.Drawing.Point(254, 204)
        Me.TextBox_INCREMENTS_T8.Name = "TextBox_INCREMENTS_T8"
        Me.TextBox_INCREMENTS_T8.Size = New System.Drawing.Size(44, 20)
        Me.TextBox_INCREMENTS_T8.Text = "3"
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(6, 235)
        Me.Label103.Name = "Label103"
        Me.Label103.AutoSize = False
        Me.Label103.Size = New System.Drawing.Size(100, 16)
        Me.Label103.Text = "STEADY STATE"
        '
        'TextBox_STEADY_STATE_T8
        '
        Me.TextBox_STEADY_STATE_T8.Location = New System.Drawing.Point(110, 232)
        Me.TextBox_STEADY_STATE_T8.Name = "TextBox_STEADY_STATE_T8"
        Me.TextBox_STEADY_STATE_T8.Size = New System.Drawing.Size(50, 20)
        Me.TextBox_STEADY_STATE_T8.Text = "0.25"
        '
        'CheckBox_X_MajorGrid_T8
        '
        Me.CheckBox_X_MajorGrid_T8.Location = New System.Drawing.Point(6, 262)
        Me.CheckBox_X_MajorGrid_T8.Name = "CheckBox_X_MajorGrid_T8"
        Me.CheckBox_X_MajorGrid_T8.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MajorGrid_T8.Text = "X MAJ"
        '
        'CheckBox_X_MinorGrid_T8
        '
        Me.CheckBox_X_MinorGrid_T8.Location = New System.Drawing.Point(80, 262)
        Me.CheckBox_X_MinorGrid_T8.Name = "CheckBox_X_MinorGrid_T8"
        Me.CheckBox_X_MinorGrid_T8.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_X_MinorGrid_T8.Text = "X MIN"
        '
        'CheckBox_Y_MajorGrid_T8
        '
        Me.CheckBox_Y_MajorGrid_T8.Location = New System.Drawing.Point(154, 262)
        Me.CheckBox_Y_MajorGrid_T8.Name = "CheckBox_Y_MajorGrid_T8"
        Me.CheckBox_Y_MajorGrid_T8.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MajorGrid_T8.Text = "Y MAJ"
        '
        'CheckBox_Y_MinorGrid_T8
        '
        Me.CheckBox_Y_MinorGrid_T8.Location = New System.Drawing.Point(228, 262)
        Me.CheckBox_Y_MinorGrid_T8.Name = "CheckBox_Y_MinorGrid_T8"
        Me.CheckBox_Y_MinorGrid_T8.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Y_MinorGrid_T8.Text = "Y MIN"
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(6, 288)
        Me.Label114.Name = "Label114"
        Me.Label114.AutoSize = False
        Me.Label114.Size = New System.Drawing.Size(100, 16)
        Me.Label114.Text = "NOTES"
        '
        'TextBox_NOTES_T8
        '
        Me.TextBox_NOTES_T8.Location = New System.Drawing.Point(6, 306)
        Me.TextBox_NOTES_T8.Name = "TextBox_NOTES_T8"
        Me.TextBox_NOTES_T8.Size = New System.Drawing.Size(292, 60)
        Me.TextBox_NOTES_T8.Multiline = True
        Me.TextBox_NOTES_T8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Fmax_T8
        '
        Me.Label_Fmax_T8.Location = New System.Drawing.Point(6, 374)
        Me.Label_Fmax_T8.Name = "Label_Fmax_T8"
        Me.Label_Fmax_T8.AutoSize = False
        Me.Label_Fmax_T8.Size = New System.Drawing.Size(144, 16)
        Me.Label_Fmax_T8.Text = "Fmax"
        '
        'Label_TFmax_T8
        '
        Me.Label_TFmax_T8.Location = New System.Drawing.Point(154, 374)
        Me.Label_TFmax_T8.Name = "Label_TFmax_T8"
        Me.Label_TFmax_T8.AutoSize = False
        Me.Label_TFmax_T8.Size = New System.Drawing.Size(144, 16)
        Me.Label_TFmax_T8.Text = "TFmax"
        '
        'Label_Favg_T8
        '
        Me.Label_Favg_T8.Location = New System.Drawing.Point(6, 394)
        Me.Label_Favg_T8.Name = "Label_Favg_T8"
        Me.Label_Favg_T8.AutoSize = False
        Me.Label_Favg_T8.Size = New System.Drawing.Size(144, 16)
        Me.Label_Favg_T8.Text = "Favg"
        '
        'Label_Tburn_T8
        '
        Me.Label_Tburn_T8.Location = New System.Drawing.Point(154, 394)
        Me.Label_Tburn_T8.Name = "Label_Tburn_T8"
        Me.Label_Tburn_T8.AutoSize = False
        Me.Label_Tburn_T8.Size = New System.Drawing.Size(144, 16)
        Me.Label_Tburn_T8.Text = "Tburn"
        '
        'Label_Isp_T8
        '
        Me.Label_Isp_T8.Location = New System.Drawing.Point(6, 414)
        Me.Label_Isp_T8.Name = "Label_Isp_T8"
        Me.Label_Isp_T8.AutoSize = False
        Me.Label_Isp_T8.Size = New System.Drawing.Size(144, 16)
        Me.Label_Isp_T8.Text = "Isp"
        '
        'Label_Ito_T8
        '
        Me.Label_Ito_T8.Location = New System.Drawing.Point(154, 414)
        Me.Label_Ito_T8.Name = "Label_Ito_T8"
        Me.Label_Ito_T8.AutoSize = False
        Me.Label_Ito_T8.Size = New System.Drawing.Size(144, 16)
        Me.Label_Ito_T8.Text = "Ito"
        '
        'Label_Mgr_T8
        '
        Me.Label_Mgr_T8.Location = New System.Drawing.Point(6, 434)
        Me.Label_Mgr_T8.Name = "Label_Mgr_T8"
        Me.Label_Mgr_T8.AutoSize = False
        Me.Label_Mgr_T8.Size = New System.Drawing.Size(144, 16)
        Me.Label_Mgr_T8.Text = "Mgr"
        '
        'Label_CLASS_T8
        '
        Me.Label_CLASS_T8.Location = New System.Drawing.Point(154, 434)
        Me.Label_CLASS_T8.Name = "Label_CLASS_T8"
        Me.Label_CLASS_T8.AutoSize = False
        Me.Label_CLASS_T8.Size = New System.Drawing.Size(144, 16)
        Me.Label_CLASS_T8.Text = "CLASS"
        '
        'Label_M_LEVEL_T8
        '
        Me.Label_M_LEVEL_T8.Location = New System.Drawing.Point(6, 454)
        Me.Label_M_LEVEL_T8.Name = "Label_M_LEVEL_T8"
        Me.Label_M_LEVEL_T8.AutoSize = False
        Me.Label_M_LEVEL_T8.Size = New System.Drawing.Size(292, 16)
        Me.Label_M_LEVEL_T8.Text = "LEVEL"
        '
        'TextBox_INPUT_T8
        '
        Me.TextBox_INPUT_T8.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_INPUT_T8.Name = "TextBox_INPUT_T8"
        Me.TextBox_INPUT_T8.Size = New System.Drawing.Size(200, 340)
        Me.TextBox_INPUT_T8.Multiline = True
        Me.TextBox_INPUT_T8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'TextBox_OUTPUT_T8
        '
        Me.TextBox_OUTPUT_T8.Location = New System.Drawing.Point(306, 352)
        Me.TextBox_OUTPUT_T8.Name = "TextBox_OUTPUT_T8"
        Me.TextBox_OUTPUT_T8.Size = New System.Drawing.Size(200, 350)
        Me.TextBox_OUTPUT_T8.Multiline = True
        Me.TextBox_OUTPUT_T8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_T8
        '
        ChartArea12.Name = "ChartArea_T8"
        ChartArea12.Visible = False
        Me.Chart_T8.ChartAreas.Add(ChartArea12)
        Me.Chart_T8.Location = New System.Drawing.Point(512, 6)
        Me.Chart_T8.Name = "Chart_T8"
        Me.Chart_T8.Size = New System.Drawing.Size(672, 696)
        Series55.ChartArea = "ChartArea_T8"
        Series55.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series55.Name = "T8_CHA"
        Me.Chart_T8.Series.Add(Series55)
        Series56.ChartArea = "ChartArea_T8"
        Series56.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series56.Name = "T8_CHB"
        Me.Chart_T8.Series.Add(Series56)
        Series57.ChartArea = "ChartArea_T8"
        Series57.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series57.Name = "T8_CHC"
        Me.Chart_T8.Series.Add(Series57)
        Series58.ChartArea = "ChartArea_T8"
        Series58.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series58.Name = "T8_CHT"
        Me.Chart_T8.Series.Add(Series58)
        Series59.ChartArea = "ChartArea_T8"
        Series59.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series59.Name = "START"
        Me.Chart_T8.Series.Add(Series59)
        Series60.ChartArea = "ChartArea_T8"
        Series60.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series60.Name = "END"
        Me.Chart_T8.Series.Add(Series60)
        '
        'Chart_SUMMARY
        '
        ChartArea13.Name = "ChartArea_SUMMARY"
        Me.Chart_SUMMARY.ChartAreas.Add(ChartArea13)
        Me.Chart_SUMMARY.Location = New System.Drawing.Point(6, 6)
        Me.Chart_SUMMARY.Name = "Chart_SUMMARY"
        Me.Chart_SUMMARY.Size = New System.Drawing.Size(1178, 440)
        Series61.ChartArea = "ChartArea_SUMMARY"
        Series61.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series61.Name = "T1_SUMMARY"
        Me.Chart_SUMMARY.Series.Add(Series61)
        Series62.ChartArea = "ChartArea_SUMMARY"
        Series62.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series62.Name = "T2_SUMMARY"
        Me.Chart_SUMMARY.Series.Add(Series62)
        Series63.ChartArea = "ChartArea_SUMMARY"
        Series63.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series63.Name = "T3_SUMMARY"
        Me.Chart_SUMMARY.Series.Add(Series63)
        Series64.ChartArea = "ChartArea_SUMMARY"
        Series64.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series64.Name = "T4_SUMMARY"
        Me.Chart_SUMMARY.Series.Add(Series64)
        Series65.ChartArea = "ChartArea_SUMMARY"
        Series65.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series65.Name = "T5_SUMMARY"
        Me.Chart_SUMMARY.Series.Add(Series65)
        Series66.ChartArea = "ChartArea_SUMMARY"
        Series66.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series66.Name = "T6_SUMMARY"
        Me.Chart_SUMMARY.Series.Add(Series66)
        Series67.ChartArea = "ChartArea_SUMMARY"
        Series67.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series67.Name = "T7_SUMMARY"
        Me.Chart_SUMMARY.Series.Add(Series67)
        Series68.ChartArea = "ChartArea_SUMMARY"
        Series68.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series68.Name = "T8_SUMMARY"
        Me.Chart_SUMMARY.Series.Add(Series68)
        '
        'Button_IMG_SUMMARY
        '
        Me.Button_IMG_SUMMARY.Location = New System.Drawing.Point(6, 452)
        Me.Button_IMG_SUMMARY.Name = "Button_IMG_SUMMARY"
        Me.Button_IMG_SUMMARY.Size = New System.Drawing.Size(75, 25)
        Me.Button_IMG_SUMMARY.Text = "IMAGE"
        Me.Button_IMG_SUMMARY.UseVisualStyleBackColor = True
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(90, 452)
        Me.Label117.Name = "Label117"
        Me.Label117.AutoSize = False
        Me.Label117.Size = New System.Drawing.Size(133, 16)
        Me.Label117.Text = "TEST 1"
        '
        'CheckBox_T1_SUMMARY
        '
        Me.CheckBox_T1_SUMMARY.Location = New System.Drawing.Point(90, 470)
        Me.CheckBox_T1_SUMMARY.Name = "CheckBox_T1_SUMMARY"
        Me.CheckBox_T1_SUMMARY.Size = New System.Drawing.Size(133, 20)
        Me.CheckBox_T1_SUMMARY.Text = "SHOW"
        '
        'Label_Fmax_T1_SUMMARY
        '
        Me.Label_Fmax_T1_SUMMARY.Location = New System.Drawing.Point(90, 496)
        Me.Label_Fmax_T1_SUMMARY.Name = "Label_Fmax_T1_SUMMARY"
        Me.Label_Fmax_T1_SUMMARY.AutoSize = False
        Me.Label_Fmax_T1_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Fmax_T1_SUMMARY.Text = "Fmax"
        '
        'Label_Favg_T1_SUMMARY
        '
        Me.Label_Favg_T1_SUMMARY.Location = New System.Drawing.Point(90, 516)
        Me.Label_Favg_T1_SUMMARY.Name = "Label_Favg_T1_SUMMARY"
        Me.Label_Favg_T1_SUMMARY.AutoSize = False
        Me.Label_Favg_T1_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Favg_T1_SUMMARY.Text = "Favg"
        '
        'Label_Ito_T1_SUMMARY
        '
        Me.Label_Ito_T1_SUMMARY.Location = New System.Drawing.Point(90, 536)
        Me.Label_Ito_T1_SUMMARY.Name = "Label_Ito_T1_SUMMARY"
        Me.Label_Ito_T1_SUMMARY.AutoSize = False
        Me.Label_Ito_T1_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Ito_T1_SUMMARY.Text = "Ito"
        '
        'Label_Isp_T1_SUMMARY
        '
        Me.Label_Isp_T1_SUMMARY.Location = New System.Drawing.Point(90, 556)
        Me.Label_Isp_T1_SUMMARY.Name = "Label_Isp_T1_SUMMARY"
        Me.Label_Isp_T1_SUMMARY.AutoSize = False
        Me.Label_Isp_T1_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Isp_T1_SUMMARY.Text = "Isp"
        '
        'Label_Tburn_T1_SUMMARY
        '
        Me.Label_Tburn_T1_SUMMARY.Location = New System.Drawing.Point(90, 576)
        Me.Label_Tburn_T1_SUMMARY.Name = "Label_Tburn_T1_SUMMARY"
        Me.Label_Tburn_T1_SUMMARY.AutoSize = False
        Me.Label_Tburn_T1_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Tburn_T1_SUMMARY.Text = "Tburn"
        '
        'Label_Mgr_T1_SUMMARY
        '
        Me.Label_Mgr_T1_SUMMARY.Location = New System.Drawing.Point(90, 596)
        Me.Label_Mgr_T1_SUMMARY.Name = "Label_Mgr_T1_SUMMARY"
        Me.Label_Mgr_T1_SUMMARY.AutoSize = False
        Me.Label_Mgr_T1_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Mgr_T1_SUMMARY.Text = "Mgr"
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(227, 452)
        Me.Label130.Name = "Label130"
        Me.Label130.AutoSize = False
        Me.Label130.Size = New System.Drawing.Size(133, 16)
        Me.Label130.Text = "TEST 2"
        '
        'CheckBox_T2_SUMMARY
        '
        Me.CheckBox_T2_SUMMARY.Location = New System.Drawing.Point(227, 470)
        Me.CheckBox_T2_SUMMARY.Name = "CheckBox_T2_SUMMARY"
        Me.CheckBox_T2_SUMMARY.Size = New System.Drawing.Size(133, 20)
        Me.CheckBox_T2_SUMMARY.Text = "SHOW"
        '
        'Label_Fmax_T2_SUMMARY
        '
        Me.Label_Fmax_T2_SUMMARY.Location = New System.Drawing.Point(227, 496)
        Me.Label_Fmax_T2_SUMMARY.Name = "Label_Fmax_T2_SUMMARY"
        Me.Label_Fmax_T2_SUMMARY.AutoSize = False
        Me.Label_Fmax_T2_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Fmax_T2_SUMMARY.Text = "Fmax"
        '
        'Label_Favg_T2_SUMMARY
        '
        Me.Label_Favg_T2_SUMMARY.Location = New System.Drawing.Point(227, 516)
        Me.Label_Favg_T2_SUMMARY.Name = "Label_Favg_T2_SUMMARY"
        Me.Label_Favg_T2_SUMMARY.AutoSize = False
        Me.Label_Favg_T2_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Favg_T2_SUMMARY.Text = "Favg"
        '
        'Label_Ito_T2_SUMMARY
        '
        Me.Label_Ito_T2_SUMMARY.Location = New System.Drawing.Point(227, 536)
        Me.Label_Ito_T2_SUMMARY.Name = "Label_Ito_T2_SUMMARY"
        Me.Label_Ito_T2_SUMMARY.AutoSize = False
        Me.Label_Ito_T2_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Ito_T2_SUMMARY.Text = "Ito"
        '
        'Label_Isp_T2_SUMMARY
        '
        Me.Label_Isp_T2_SUMMARY.Location = New System.Drawing.Point(227, 556)
        Me.Label_Isp_T2_SUMMARY.Name = "Label_Isp_T2_SUMMARY"
        Me.Label_Isp_T2_SUMMARY.AutoSize = False
        Me.Label_Isp_T2_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Isp_T2_SUMMARY.Text = "Isp"
        '
        'Label_Tburn_T2_SUMMARY
        '
        Me.Label_Tburn_T2_SUMMARY.Location = New System.Drawing.Point(227, 576)
        Me.Label_Tburn_T2_SUMMARY.Name = "Label_Tburn_T2_SUMMARY"
        Me.Label_Tburn_T2_SUMMARY.AutoSize = False
        Me.Label_Tburn_T2_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Tburn_T2_SUMMARY.Text = "Tburn"
        '
        'Label_Mgr_T2_SUMMARY
        '
        Me.Label_Mgr_T2_SUMMARY.Location = New System.Drawing.Point(227, 596)
        Me.Label_Mgr_T2_SUMMARY.Name = "Label_Mgr_T2_SUMMARY"
        Me.Label_Mgr_T2_SUMMARY.AutoSize = False
        Me.Label_Mgr_T2_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Mgr_T2_SUMMARY.Text = "Mgr"
        '
        'Label144
        '
        Me.Label144.Location = New System.Drawing.Point(364, 452)
        Me.Label144.Name = "Label144"
        Me.Label144.AutoSize = False
        Me.Label144.Size = New System.Drawing.Size(133, 16)
        Me.Label144.Text = "TEST 3"
        '
        'CheckBox_T3_SUMMARY
        '
        Me.CheckBox_T3_SUMMARY.Location = New System.Drawing.Point(364, 470)
        Me.CheckBox_T3_SUMMARY.Name = "CheckBox_T3_SUMMARY"
        Me.CheckBox_T3_SUMMARY.Size = New System.Drawing.Size(133, 20)
        Me.CheckBox_T3_SUMMARY.Text = "SHOW"
        '
        'Label_Fmax_T3_SUMMARY
        '
        Me.Label_Fmax_T3_SUMMARY.Location = New System.Drawing.Point(364, 496)
        Me.Label_Fmax_T3_SUMMARY.Name = "Label_Fmax_T3_SUMMARY"
        Me.Label_Fmax_T3_SUMMARY.AutoSize = False
        Me.Label_Fmax_T3_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Fmax_T3_SUMMARY.Text = "Fmax"
        '
        'Label_Favg_T3_SUMMARY
        '
        Me.Label_Favg_T3_SUMMARY.Location = New System.Drawing.Point(364, 516)
        Me.Label_Favg_T3_SUMMARY.Name = "Label_Favg_T3_SUMMARY"
        Me.Label_Favg_T3_SUMMARY.AutoSize = False
        Me.Label_Favg_T3_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Favg_T3_SUMMARY.Text = "Favg"
        '
        'Label_Ito_T3_SUMMARY
        '
        Me.Label_Ito_T3_SUMMARY.Location = New System.Drawing.Point(364, 536)
        Me.Label_Ito_T3_SUMMARY.Name = "Label_Ito_T3_SUMMARY"
        Me.Label_Ito_T3_SUMMARY.AutoSize = False
        Me.Label_Ito_T3_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Ito_T3_SUMMARY.Text = "Ito"
        '
        'Label_Isp_T3_SUMMARY
        '
        Me.Label_Isp_T3_SUMMARY.Location = New System.Drawing.Point(364, 556)
        Me.Label_Isp_T3_SUMMARY.Name = "Label_Isp_T3_SUMMARY"
        Me.Label_Isp_T3_SUMMARY.AutoSize = False
        Me.Label_Isp_T3_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Isp_T3_SUMMARY.Text = "Isp"
        '
        'Label_Tburn_T3_SUMMARY
        '
        Me.Label_Tburn_T3_SUMMARY.Location = New System.Drawing.Point(364, 576)
        Me.Label_Tburn_T3_SUMMARY.Name = "Label_Tburn_T3_SUMMARY"
        Me.Label_Tburn_T3_SUMMARY.AutoSize = False
        Me.Label_Tburn_T3_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Tburn_T3_SUMMARY.Text = "Tburn"
        '
        'Label_Mgr_T3_SUMMARY
        '
        Me.Label_Mgr_T3_SUMMARY.Location = New System.Drawing.Point(364, 596)
        Me.Label_Mgr_T3_SUMMARY.Name = "Label_Mgr_T3_SUMMARY"
        Me.Label_Mgr_T3_SUMMARY.AutoSize = False
        Me.Label_Mgr_T3_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Mgr_T3_SUMMARY.Text = "Mgr"
        '
        'Label136
        '
        Me.Label136.Location = New System.Drawing.Point(501, 452)
        Me.Label136.Name = "Label136"
        Me.Label136.AutoSize = False
        Me.Label136.Size = New System.Drawing.Size(133, 16)
        Me.Label136.Text = "TEST 4"
        '
        'CheckBox_T4_SUMMARY
        '
        Me.CheckBox_T4_SUMMARY.Location = New System.Drawing.Point(501, 470)
        Me.CheckBox_T4_SUMMARY.Name = "CheckBox_T4_SUMMARY"
        Me.CheckBox_T4_SUMMARY.Size = New System.Drawing.Size(133, 20)
        Me.CheckBox_T4_SUMMARY.Text = "SHOW"
        '
        'Label_Fmax_T4_SUMMARY
        '
        Me.Label_Fmax_T4_SUMMARY.Location = New System.Drawing.Point(501, 496)
        Me.Label_Fmax_T4_SUMMARY.Name = "Label_Fmax_T4_SUMMARY"
        Me.Label_Fmax_T4_SUMMARY.AutoSize = False
        Me.Label_Fmax_T4_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Fmax_T4_SUMMARY.Text = "Fmax"
        '
        'Label_Favg_T4_SUMMARY
        '
        Me.Label_Favg_T4_SUMMARY.Location = New System.Drawing.Point(501, 516)
        Me.Label_Favg_T4_SUMMARY.Name = "Label_Favg_T4_SUMMARY"
        Me.Label_Favg_T4_SUMMARY.AutoSize = False
        Me.Label_Favg_T4_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Favg_T4_SUMMARY.Text = "Favg"
        '
        'Label_Ito_T4_SUMMARY
        '
        Me.Label_Ito_T4_SUMMARY.Location = New System.Drawing.Point(501, 536)
        Me.Label_Ito_T4_SUMMARY.Name = "Label_Ito_T4_SUMMARY"
        Me.Label_Ito_T4_SUMMARY.AutoSize = False
        Me.Label_Ito_T4_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Ito_T4_SUMMARY.Text = "Ito"
        '
        'Label_Isp_T4_SUMMARY
        '
        Me.Label_Isp_T4_SUMMARY.Location = New System.Drawing.Point(501, 556)
        Me.Label_Isp_T4_SUMMARY.Name = "Label_Isp_T4_SUMMARY"
        Me.Label_Isp_T4_SUMMARY.AutoSize = False
        Me.Label_Isp_T4_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Isp_T4_SUMMARY.Text = "Isp"
        '
        'Label_Tburn_T4_SUMMARY
        '
        Me.Label_Tburn_T4_SUMMARY.Location = New System.Drawing.Point(501, 576)
        Me.Label_Tburn_T4_SUMMARY.Name = "Label_Tburn_T4_SUMMARY"
        Me.Label_Tburn_T4_SUMMARY.AutoSize = False
        Me.Label_Tburn_T4_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Tburn_T4_SUMMARY.Text = "Tburn"
        '
        'Label_Mgr_T4_SUMMARY
        '
        Me.Label_Mgr_T4_SUMMARY.Location = New System.Drawing.Point(501, 596)
        Me.Label_Mgr_T4_SUMMARY.Name = "Label_Mgr_T4_SUMMARY"
        Me.Label_Mgr_T4_SUMMARY.AutoSize = False
        Me.Label_Mgr_T4_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Mgr_T4_SUMMARY.Text = "Mgr"
        '
        'Label164
        '
        Me.Label164.Location = New System.Drawing.Point(638, 452)
        Me.Label164.Name = "Label164"
        Me.Label164.AutoSize = False
        Me.Label164.Size = New System.Drawing.Size(133, 16)
        Me.Label164.Text = "TEST 5"
        '
        'CheckBox_T5_SUMMARY
        '
        Me.CheckBox_T5_SUMMARY.Location = New System.Drawing.Point(638, 470)
        Me.CheckBox_T5_SUMMARY.Name = "CheckBox_T5_SUMMARY"
        Me.CheckBox_T5_SUMMARY.Size = New System.Drawing.Size(133, 20)
        Me.CheckBox_T5_SUMMARY.Text = "SHOW"
        '
        'Label_Fmax_T5_SUMMARY
        '
        Me.Label_Fmax_T5_SUMMARY.Location = New System.Drawing.Point(638, 496)
        Me.Label_Fmax_T5_SUMMARY.Name = "Label_Fmax_T5_SUMMARY"
        Me.Label_Fmax_T5_SUMMARY.AutoSize = False
        Me.Label_Fmax_T5_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Fmax_T5_SUMMARY.Text = "Fmax"
        '
        'Label_Favg_T5_SUMMARY
        '
        Me.Label_Favg_T5_SUMMARY.Location = New System.Drawing.Point(638, 516)
        Me.Label_Favg_T5_SUMMARY.Name = "Label_Favg_T5_SUMMARY"
        Me.Label_Favg_T5_SUMMARY.AutoSize = False
        Me.Label_Favg_T5_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Favg_T5_SUMMARY.Text = "Favg"
        '
        'Label_Ito_T5_SUMMARY
        '
        Me.Label_Ito_T5_SUMMARY.Location = New System.Drawing.Point(638, 536)
        Me.Label_Ito_T5_SUMMARY.Name = "Label_Ito_T5_SUMMARY"
        Me.Label_Ito_T5_SUMMARY.AutoSize = False
        Me.Label_Ito_T5_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Ito_T5_SUMMARY.Text = "Ito"
        '
        'Label_Isp_T5_SUMMARY
        '
        Me.Label_Isp_T5_SUMMARY.Location = New System.Drawing.Point(638, 556)
        Me.Label_Isp_T5_SUMMARY.Name = "Label_Isp_T5_SUMMARY"
        Me.Label_Isp_T5_SUMMARY.AutoSize = False
        Me.Label_Isp_T5_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Isp_T5_SUMMARY.Text = "Isp"
        '
        'Label_Tburn_T5_SUMMARY
        '
        Me.Label_Tburn_T5_SUMMARY.Location = New System.Drawing.Point(638, 576)
        Me.Label_Tburn_T5_SUMMARY.Name = "Label_Tburn_T5_SUMMARY"
        Me.Label_Tburn_T5_SUMMARY.AutoSize = False
        Me.Label_Tburn_T5_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Tburn_T5_SUMMARY.Text = "Tburn"
        '
        'Label_Mgr_T5_SUMMARY
        '
        Me.Label_Mgr_T5_SUMMARY.Location = New System.Drawing.Point(638, 596)
        Me.Label_Mgr_T5_SUMMARY.Name = "Label_Mgr_T5_SUMMARY"
        Me.Label_Mgr_T5_SUMMARY.AutoSize = False
        Me.Label_Mgr_T5_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Mgr_T5_SUMMARY.Text = "Mgr"
        '
        'Label172
        '
        Me.Label172.Location = New System.Drawing.Point(775, 452)
        Me.Label172.Name = "Label172"
        Me.Label172.AutoSize = False
        Me.Label172.Size = New System.Drawing.Size(133, 16)
        Me.Label172.Text = "TEST 6"
        '
        'CheckBox_T6_SUMMARY
        '
        Me.CheckBox_T6_SUMMARY.Location = New System.Drawing.Point(775, 470)
        Me.CheckBox_T6_SUMMARY.Name = "CheckBox_T6_SUMMARY"
        Me.CheckBox_T6_SUMMARY.Size = New System.Drawing.Size(133, 20)
        Me.CheckBox_T6_SUMMARY.Text = "SHOW"
        '
        'Label_Fmax_T6_SUMMARY
        '
        Me.Label_Fmax_T6_SUMMARY.Location = New System.Drawing.Point(775, 496)
        Me.Label_Fmax_T6_SUMMARY.Name = "Label_Fmax_T6_SUMMARY"
        Me.Label_Fmax_T6_SUMMARY.AutoSize = False
        Me.Label_Fmax_T6_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Fmax_T6_SUMMARY.Text = "Fmax"
        '
        'Label_Favg_T6_SUMMARY
        '
        Me.Label_Favg_T6_SUMMARY.Location = New System.Drawing.Point(775, 516)
        Me.Label_Favg_T6_SUMMARY.Name = "Label_Favg_T6_SUMMARY"
        Me.Label_Favg_T6_SUMMARY.AutoSize = False
        Me.Label_Favg_T6_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Favg_T6_SUMMARY.Text = "Favg"
        '
        'Label_Ito_T6_SUMMARY
        '
        Me.Label_Ito_T6_SUMMARY.Location = New System.Drawing.Point(775, 536)
        Me.Label_Ito_T6_SUMMARY.Name = "Label_Ito_T6_SUMMARY"
        Me.Label_Ito_T6_SUMMARY.AutoSize = False
        Me.Label_Ito_T6_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Ito_T6_SUMMARY.Text = "Ito"
        '
        'Label_Isp_T6_SUMMARY
        '
        Me.Label_Isp_T6_SUMMARY.Location = New System.Drawing.Point(775, 556)
        Me.Label_Isp_T6_SUMMARY.Name = "Label_Isp_T6_SUMMARY"
        Me.Label_Isp_T6_SUMMARY.AutoSize = False
        Me.Label_Isp_T6_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Isp_T6_SUMMARY.Text = "Isp"
        '
        'Label_Tburn_T6_SUMMARY
        '
        Me.Label_Tburn_T6_SUMMARY.Location = New System.Drawing.Point(775, 576)
        Me.Label_Tburn_T6_SUMMARY.Name = "Label_Tburn_T6_SUMMARY"
        Me.Label_Tburn_T6_SUMMARY.AutoSize = False
        Me.Label_Tburn_T6_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Tburn_T6_SUMMARY.Text = "Tburn"
        '
        'Label_Mgr_T6_SUMMARY
        '
        Me.Label_Mgr_T6_SUMMARY.Location = New System.Drawing.Point(775, 596)
        Me.Label_Mgr_T6_SUMMARY.Name = "Label_Mgr_T6_SUMMARY"
        Me.Label_Mgr_T6_SUMMARY.AutoSize = False
        Me.Label_Mgr_T6_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Mgr_T6_SUMMARY.Text = "Mgr"
        '
        'Label157
        '
        Me.Label157.Location = New System.Drawing.Point(912, 452)
        Me.Label157.Name = "Label157"
        Me.Label157.AutoSize = False
        Me.Label157.Size = New System.Drawing.Size(133, 16)
        Me.Label157.Text = "TEST 7"
        '
        'CheckBox_T7_SUMMARY
        '
        Me.CheckBox_T7_SUMMARY.Location = New System.Drawing.Point(912, 470)
        Me.CheckBox_T7_SUMMARY.Name = "CheckBox_T7_SUMMARY"
        Me.CheckBox_T7_SUMMARY.Size = New System.Drawing.Size(133, 20)
        Me.CheckBox_T7_SUMMARY.Text = "SHOW"
        '
        'Label_Fmax_T7_SUMMARY
        '
        Me.Label_Fmax_T7_SUMMARY.Location = New System.Drawing.Point(912, 496)
        Me.Label_Fmax_T7_SUMMARY.Name = "Label_Fmax_T7_SUMMARY"
        Me.Label_Fmax_T7_SUMMARY.AutoSize = False
        Me.Label_Fmax_T7_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Fmax_T7_SUMMARY.Text = "Fmax"
        '
        'Label_Favg_T7_SUMMARY
        '
        Me.Label_Favg_T7_SUMMARY.Location = New System.Drawing.Point(912, 516)
        Me.Label_Favg_T7_SUMMARY.Name = "Label_Favg_T7_SUMMARY"
        Me.Label_Favg_T7_SUMMARY.AutoSize = False
        Me.Label_Favg_T7_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Favg_T7_SUMMARY.Text = "Favg"
        '
        'Label_Ito_T7_SUMMARY
        '
        Me.Label_Ito_T7_SUMMARY.Location = New System.Drawing.Point(912, 536)
        Me.Label_Ito_T7_SUMMARY.Name = "Label_Ito_T7_SUMMARY"
        Me.Label_Ito_T7_SUMMARY.AutoSize = False
        Me.Label_Ito_T7_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Ito_T7_SUMMARY.Text = "Ito"
        '
        'Label_Isp_T7_SUMMARY
        '
        Me.Label_Isp_T7_SUMMARY.Location = New System.Drawing.Point(912, 556)
        Me.Label_Isp_T7_SUMMARY.Name = "Label_Isp_T7_SUMMARY"
        Me.Label_Isp_T7_SUMMARY.AutoSize = False
        Me.Label_Isp_T7_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Isp_T7_SUMMARY.Text = "Isp"
        '
        'Label_Tburn_T7_SUMMARY
        '
        Me.Label_Tburn_T7_SUMMARY.Location = New System.Drawing.Point(912, 576)
        Me.Label_Tburn_T7_SUMMARY.Name = "Label_Tburn_T7_SUMMARY"
        Me.Label_Tburn_T7_SUMMARY.AutoSize = False
        Me.Label_Tburn_T7_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Tburn_T7_SUMMARY.Text = "Tburn"
        '
        'Label_Mgr_T7_SUMMARY
        '
        Me.Label_Mgr_T7_SUMMARY.Location = New System.Drawing.Point(912, 596)
        Me.Label_Mgr_T7_SUMMARY.Name = "Label_Mgr_T7_SUMMARY"
        Me.Label_Mgr_T7_SUMMARY.AutoSize = False
        Me.Label_Mgr_T7_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Mgr_T7_SUMMARY.Text = "Mgr"
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(1049, 452)
        Me.Label150.Name = "Label150"
        Me.Label150.AutoSize = False
        Me.Label150.Size = New System.Drawing.Size(133, 16)
        Me.Label150.Text = "TEST 8"
        '
        'CheckBox_T8_SUMMARY
        '
        Me.CheckBox_T8_SUMMARY.Location = New System.Drawing.Point(1049, 470)
        Me.CheckBox_T8_SUMMARY.Name = "CheckBox_T8_SUMMARY"
        Me.CheckBox_T8_SUMMARY.Size = New System.Drawing.Size(133, 20)
        Me.CheckBox_T8_SUMMARY.Text = "SHOW"
        '
        'Label_Fmax_T8_SUMMARY
        '
        Me.Label_Fmax_T8_SUMMARY.Location = New System.Drawing.Point(1049, 496)
        Me.Label_Fmax_T8_SUMMARY.Name = "Label_Fmax_T8_SUMMARY"
        Me.Label_Fmax_T8_SUMMARY.AutoSize = False
        Me.Label_Fmax_T8_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Fmax_T8_SUMMARY.Text = "Fmax"
        '
        'Label_Favg_T8_SUMMARY
        '
        Me.Label_Favg_T8_SUMMARY.Location = New System.Drawing.Point(1049, 516)
        Me.Label_Favg_T8_SUMMARY.Name = "Label_Favg_T8_SUMMARY"
        Me.Label_Favg_T8_SUMMARY.AutoSize = False
        Me.Label_Favg_T8_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Favg_T8_SUMMARY.Text = "Favg"
        '
        'Label_Ito_T8_SUMMARY
        '
        Me.Label_Ito_T8_SUMMARY.Location = New System.Drawing.Point(1049, 536)
        Me.Label_Ito_T8_SUMMARY.Name = "Label_Ito_T8_SUMMARY"
        Me.Label_Ito_T8_SUMMARY.AutoSize = False
        Me.Label_Ito_T8_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Ito_T8_SUMMARY.Text = "Ito"
        '
        'Label_Isp_T8_SUMMARY
        '
        Me.Label_Isp_T8_SUMMARY.Location = New System.Drawing.Point(1049, 556)
        Me.Label_Isp_T8_SUMMARY.Name = "Label_Isp_T8_SUMMARY"
        Me.Label_Isp_T8_SUMMARY.AutoSize = False
        Me.Label_Isp_T8_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Isp_T8_SUMMARY.Text = "Isp"
        '
        'Label_Tburn_T8_SUMMARY
        '
        Me.Label_Tburn_T8_SUMMARY.Location = New System.Drawing.Point(1049, 576)
        Me.Label_Tburn_T8_SUMMARY.Name = "Label_Tburn_T8_SUMMARY"
        Me.Label_Tburn_T8_SUMMARY.AutoSize = False
        Me.Label_Tburn_T8_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Tburn_T8_SUMMARY.Text = "Tburn"
        '
        'Label_Mgr_T8_SUMMARY
        '
        Me.Label_Mgr_T8_SUMMARY.Location = New System.Drawing.Point(1049, 596)
        Me.Label_Mgr_T8_SUMMARY.Name = "Label_Mgr_T8_SUMMARY"
        Me.Label_Mgr_T8_SUMMARY.AutoSize = False
        Me.Label_Mgr_T8_SUMMARY.Size = New System.Drawing.Size(133, 16)
        Me.Label_Mgr_T8_SUMMARY.Text = "Mgr"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = False
        Me.Label11.Size = New System.Drawing.Size(140, 16)
        Me.Label11.Text = "MOTOR CODE"
        '
        'TextBox_ENG_CODE
        '
        Me.TextBox_ENG_CODE.Location = New System.Drawing.Point(150, 6)
        Me.TextBox_ENG_CODE.Name = "TextBox_ENG_CODE"
        Me.TextBox_ENG_CODE.Size = New System.Drawing.Size(150, 20)
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(6, 37)
        Me.Label59.Name = "Label59"
        Me.Label59.AutoSize = False
        Me.Label59.Size = New System.Drawing.Size(140, 16)
        Me.Label59.Text = "DIAMETER [mm]"
        '
        'TextBox_ENG_DIAMETER
        '
        Me.TextBox_ENG_DIAMETER.Location = New System.Drawing.Point(150, 34)
        Me.TextBox_ENG_DIAMETER.Name = "TextBox_ENG_DIAMETER"
        Me.TextBox_ENG_DIAMETER.Size = New System.Drawing.Size(150, 20)
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(6, 65)
        Me.Label60.Name = "Label60"
        Me.Label60.AutoSize = False
        Me.Label60.Size = New System.Drawing.Size(140, 16)
        Me.Label60.Text = "LENGTH [mm]"
        '
        'TextBox_ENG_LENGTH
        '
        Me.TextBox_ENG_LENGTH.Location = New System.Drawing.Point(150, 62)
        Me.TextBox_ENG_LENGTH.Name = "TextBox_ENG_LENGTH"
        Me.TextBox_ENG_LENGTH.Size = New System.Drawing.Size(150, 20)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = False
        Me.Label10.Size = New System.Drawing.Size(140, 16)
        Me.Label10.Text = "DELAYS"
        '
        'TextBox_ENG_DELAYS
        '
        Me.TextBox_ENG_DELAYS.Location = New System.Drawing.Point(150, 90)
        Me.TextBox_ENG_DELAYS.Name = "TextBox_ENG_DELAYS"
        Me.TextBox_ENG_DELAYS.Size = New System.Drawing.Size(150, 20)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = False
        Me.Label9.Size = New System.Drawing.Size(140, 16)
        Me.Label9.Text = "PROPELLANT MASS [g]"
        '
        'TextBox_ENG_MGR
        '
        Me.TextBox_ENG_MGR.Location = New System.Drawing.Point(150, 118)
        Me.TextBox_ENG_MGR.Name = "TextBox_ENG_MGR"
        Me.TextBox_ENG_MGR.Size = New System.Drawing.Size(150, 20)
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(6, 149)
        Me.Label63.Name = "Label63"
        Me.Label63.AutoSize = False
        Me.Label63.Size = New System.Drawing.Size(140, 16)
        Me.Label63.Text = "TOTAL MASS [g]"
        '
        'TextBox_ENG_MMO
        '
        Me.TextBox_ENG_MMO.Location = New System.Drawing.Point(150, 146)
        Me.TextBox_ENG_MMO.Name = "TextBox_ENG_MMO"
        Me.TextBox_ENG_MMO.Size = New System.Drawing.Size(150, 20)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 177)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = False
        Me.Label7.Size = New System.Drawing.Size(140, 16)
        Me.Label7.Text = "MANUFACTURER"
        '
        'TextBox_ENG_MAN
        '
        Me.TextBox_ENG_MAN.Location = New System.Drawing.Point(150, 174)
        Me.TextBox_ENG_MAN.Name = "TextBox_ENG_MAN"
        Me.TextBox_ENG_MAN.Size = New System.Drawing.Size(150, 20)
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(6, 204)
        Me.Label65.Name = "Label65"
        Me.Label65.AutoSize = False
        Me.Label65.Size = New System.Drawing.Size(140, 16)
        Me.Label65.Text = "NOTES"
        '
        'TextBox_ENG_NOTES
        '
        Me.TextBox_ENG_NOTES.Location = New System.Drawing.Point(6, 222)
        Me.TextBox_ENG_NOTES.Name = "TextBox_ENG_NOTES"
        Me.TextBox_ENG_NOTES.Size = New System.Drawing.Size(294, 80)
        Me.TextBox_ENG_NOTES.Multiline = True
        Me.TextBox_ENG_NOTES.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Button_Create_ENG
        '
        Me.Button_Create_ENG.Location = New System.Drawing.Point(6, 310)
        Me.Button_Create_ENG.Name = "Button_Create_ENG"
        Me.Button_Create_ENG.Size = New System.Drawing.Size(120, 25)
        Me.Button_Create_ENG.Text = "Create ENG"
        Me.Button_Create_ENG.UseVisualStyleBackColor = True
        '
        'Button_Reset_ENG
        '
        Me.Button_Reset_ENG.Location = New System.Drawing.Point(130, 310)
        Me.Button_Reset_ENG.Name = "Button_Reset_ENG"
        Me.Button_Reset_ENG.Size = New System.Drawing.Size(120, 25)
        Me.Button_Reset_ENG.Text = "Reset ENG"
        Me.Button_Reset_ENG.UseVisualStyleBackColor = True
        '
        'TextBox_ENG_DATA
        '
        Me.TextBox_ENG_DATA.Location = New System.Drawing.Point(306, 6)
        Me.TextBox_ENG_DATA.Name = "TextBox_ENG_DATA"
        Me.TextBox_ENG_DATA.Size = New System.Drawing.Size(200, 696)
        Me.TextBox_ENG_DATA.Multiline = True
        Me.TextBox_ENG_DATA.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Chart_ENG
        '
        ChartArea14.Name = "ChartArea_ENG"
        Me.Chart_ENG.ChartAreas.Add(ChartArea14)
        Me.Chart_ENG.Location = New System.Drawing.Point(512, 6)
        Me.Chart_ENG.Name = "Chart_ENG"
        Me.Chart_ENG.Size = New System.Drawing.Size(672, 696)
        Series69.ChartArea = "ChartArea_ENG"
        Series69.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series69.Name = "ENG"
        Me.Chart_ENG.Series.Add(Series69)
        '
        'GARVEVEL_APP
        '
        Me.ClientSize = New System.Drawing.Size(1200, 740)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "GARVEVEL_APP"
        Me.Text = "GARVEVEL APP - GLCD THRUST STAND"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ' Captions of the TEST 4, 5 and 6 tabs, placed as on TEST 7.
    Friend WithEvents Label_STEADY_STATE_T4 As System.Windows.Forms.Label
    Friend WithEvents Label_NAME_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_COEF_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_X_Y_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_STEADY_STATE_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_NOTES_T5 As System.Windows.Forms.Label
    Friend WithEvents Label_NAME_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_COEF_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_X_Y_T6 As System.Windows.Forms.Label
    Friend WithEvents Label_NOTES_T6 As System.Windows.Forms.Label

End Class
