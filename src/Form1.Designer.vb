Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.CBK_SegmentA = New System.Windows.Forms.CheckBox()
        Me.CBK_SegmentB = New System.Windows.Forms.CheckBox()
        Me.CBK_SegmentC = New System.Windows.Forms.CheckBox()
        Me.CBK_SegmentD = New System.Windows.Forms.CheckBox()
        Me.CBK_SegmentE = New System.Windows.Forms.CheckBox()
        Me.CBK_SegmentF = New System.Windows.Forms.CheckBox()
        Me.CBK_SegmentG = New System.Windows.Forms.CheckBox()
        Me.CBX_BitPlaceA = New System.Windows.Forms.ComboBox()
        Me.CBX_BitPlaceB = New System.Windows.Forms.ComboBox()
        Me.CBX_BitPlaceC = New System.Windows.Forms.ComboBox()
        Me.CBX_BitPlaceD = New System.Windows.Forms.ComboBox()
        Me.CBX_BitPlaceE = New System.Windows.Forms.ComboBox()
        Me.CBX_BitPlaceF = New System.Windows.Forms.ComboBox()
        Me.CBX_BitPlaceG = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LBL_BitPlaceA1 = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceB1 = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceC1 = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceD1 = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceE1 = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceF1 = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceG1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CBK_ArrayData = New System.Windows.Forms.CheckBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.InvertCheck = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TB_DataOutput = New System.Windows.Forms.TextBox()
        Me.GP_MakaDataTable = New System.Windows.Forms.GroupBox()
        Me.BTN_TXT_Save = New System.Windows.Forms.Button()
        Me.CBK_Ascii = New System.Windows.Forms.CheckBox()
        Me.CBK_P_OnOff = New System.Windows.Forms.CheckBox()
        Me.BTN_Make_Speci_Data = New System.Windows.Forms.Button()
        Me.CommentSign = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DataByte = New System.Windows.Forms.TextBox()
        Me.Databf = New System.Windows.Forms.TextBox()
        Me.Databb = New System.Windows.Forms.TextBox()
        Me.Datahb = New System.Windows.Forms.TextBox()
        Me.Datahf = New System.Windows.Forms.TextBox()
        Me.Datadb = New System.Windows.Forms.TextBox()
        Me.Datadf = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PB_Zeichen = New System.Windows.Forms.PictureBox()
        Me.BTN_Display1 = New System.Windows.Forms.Button()
        Me.BTN_Display2 = New System.Windows.Forms.Button()
        Me.BTN_Display3 = New System.Windows.Forms.Button()
        Me.BTN_Display4 = New System.Windows.Forms.Button()
        Me.BTN_Display5 = New System.Windows.Forms.Button()
        Me.BTN_Display6 = New System.Windows.Forms.Button()
        Me.BTN_Display7 = New System.Windows.Forms.Button()
        Me.BTN_Display8 = New System.Windows.Forms.Button()
        Me.BTN_Save_All_Pic = New System.Windows.Forms.Button()
        Me.SFD_SavePicture = New System.Windows.Forms.SaveFileDialog()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GP_Specifig_Signs = New System.Windows.Forms.GroupBox()
        Me.BTN_DisplayUP8 = New System.Windows.Forms.Button()
        Me.BTN_DisplayUP2 = New System.Windows.Forms.Button()
        Me.BTN_DisplayUP1 = New System.Windows.Forms.Button()
        Me.BTN_DisplayUP3 = New System.Windows.Forms.Button()
        Me.BTN_DisplayUP4 = New System.Windows.Forms.Button()
        Me.BTN_DisplayUP5 = New System.Windows.Forms.Button()
        Me.BTN_DisplayUP6 = New System.Windows.Forms.Button()
        Me.BTN_DisplayUP7 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LBL_BitPlaceB = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceA = New System.Windows.Forms.Label()
        Me.CBX_BitPlaceP = New System.Windows.Forms.ComboBox()
        Me.LBL_BitPlaceP1 = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceD = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceC = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceE = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceF = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceP = New System.Windows.Forms.Label()
        Me.LBL_BitPlaceG = New System.Windows.Forms.Label()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.BTN_Save_S7D = New System.Windows.Forms.Button()
        Me.BTN_Load_S7D = New System.Windows.Forms.Button()
        Me.OFD_SpecificData = New System.Windows.Forms.OpenFileDialog()
        Me.SFD_SpecificData = New System.Windows.Forms.SaveFileDialog()
        Me.TB_SignName = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CBK_SegmentP = New System.Windows.Forms.CheckBox()
        Me.CBK_P_ON = New System.Windows.Forms.CheckBox()
        Me.GP_Display = New System.Windows.Forms.GroupBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BTN_Print = New System.Windows.Forms.Button()
        Me.PD_Zeichen = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CBK_Always_P = New System.Windows.Forms.CheckBox()
        Me.GP_Specifig_Signs_Menu = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GP_MakaDataTable.SuspendLayout()
        CType(Me.PB_Zeichen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GP_Specifig_Signs.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GP_Display.SuspendLayout()
        Me.GP_Specifig_Signs_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'CBK_SegmentA
        '
        resources.ApplyResources(Me.CBK_SegmentA, "CBK_SegmentA")
        Me.CBK_SegmentA.BackColor = System.Drawing.Color.RosyBrown
        Me.CBK_SegmentA.Name = "CBK_SegmentA"
        Me.CBK_SegmentA.UseVisualStyleBackColor = False
        '
        'CBK_SegmentB
        '
        resources.ApplyResources(Me.CBK_SegmentB, "CBK_SegmentB")
        Me.CBK_SegmentB.BackColor = System.Drawing.Color.RosyBrown
        Me.CBK_SegmentB.Name = "CBK_SegmentB"
        Me.CBK_SegmentB.UseVisualStyleBackColor = False
        '
        'CBK_SegmentC
        '
        resources.ApplyResources(Me.CBK_SegmentC, "CBK_SegmentC")
        Me.CBK_SegmentC.BackColor = System.Drawing.Color.RosyBrown
        Me.CBK_SegmentC.Name = "CBK_SegmentC"
        Me.CBK_SegmentC.UseVisualStyleBackColor = False
        '
        'CBK_SegmentD
        '
        resources.ApplyResources(Me.CBK_SegmentD, "CBK_SegmentD")
        Me.CBK_SegmentD.BackColor = System.Drawing.Color.RosyBrown
        Me.CBK_SegmentD.Name = "CBK_SegmentD"
        Me.CBK_SegmentD.UseVisualStyleBackColor = False
        '
        'CBK_SegmentE
        '
        resources.ApplyResources(Me.CBK_SegmentE, "CBK_SegmentE")
        Me.CBK_SegmentE.BackColor = System.Drawing.Color.RosyBrown
        Me.CBK_SegmentE.Name = "CBK_SegmentE"
        Me.CBK_SegmentE.UseVisualStyleBackColor = False
        '
        'CBK_SegmentF
        '
        resources.ApplyResources(Me.CBK_SegmentF, "CBK_SegmentF")
        Me.CBK_SegmentF.BackColor = System.Drawing.Color.RosyBrown
        Me.CBK_SegmentF.Name = "CBK_SegmentF"
        Me.CBK_SegmentF.UseVisualStyleBackColor = False
        '
        'CBK_SegmentG
        '
        resources.ApplyResources(Me.CBK_SegmentG, "CBK_SegmentG")
        Me.CBK_SegmentG.BackColor = System.Drawing.Color.RosyBrown
        Me.CBK_SegmentG.Name = "CBK_SegmentG"
        Me.CBK_SegmentG.UseVisualStyleBackColor = False
        '
        'CBX_BitPlaceA
        '
        Me.CBX_BitPlaceA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_BitPlaceA, "CBX_BitPlaceA")
        Me.CBX_BitPlaceA.Items.AddRange(New Object() {resources.GetString("CBX_BitPlaceA.Items"), resources.GetString("CBX_BitPlaceA.Items1"), resources.GetString("CBX_BitPlaceA.Items2"), resources.GetString("CBX_BitPlaceA.Items3"), resources.GetString("CBX_BitPlaceA.Items4"), resources.GetString("CBX_BitPlaceA.Items5"), resources.GetString("CBX_BitPlaceA.Items6"), resources.GetString("CBX_BitPlaceA.Items7")})
        Me.CBX_BitPlaceA.Name = "CBX_BitPlaceA"
        '
        'CBX_BitPlaceB
        '
        Me.CBX_BitPlaceB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_BitPlaceB, "CBX_BitPlaceB")
        Me.CBX_BitPlaceB.Items.AddRange(New Object() {resources.GetString("CBX_BitPlaceB.Items"), resources.GetString("CBX_BitPlaceB.Items1"), resources.GetString("CBX_BitPlaceB.Items2"), resources.GetString("CBX_BitPlaceB.Items3"), resources.GetString("CBX_BitPlaceB.Items4"), resources.GetString("CBX_BitPlaceB.Items5"), resources.GetString("CBX_BitPlaceB.Items6"), resources.GetString("CBX_BitPlaceB.Items7")})
        Me.CBX_BitPlaceB.Name = "CBX_BitPlaceB"
        '
        'CBX_BitPlaceC
        '
        Me.CBX_BitPlaceC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_BitPlaceC, "CBX_BitPlaceC")
        Me.CBX_BitPlaceC.Items.AddRange(New Object() {resources.GetString("CBX_BitPlaceC.Items"), resources.GetString("CBX_BitPlaceC.Items1"), resources.GetString("CBX_BitPlaceC.Items2"), resources.GetString("CBX_BitPlaceC.Items3"), resources.GetString("CBX_BitPlaceC.Items4"), resources.GetString("CBX_BitPlaceC.Items5"), resources.GetString("CBX_BitPlaceC.Items6"), resources.GetString("CBX_BitPlaceC.Items7")})
        Me.CBX_BitPlaceC.Name = "CBX_BitPlaceC"
        '
        'CBX_BitPlaceD
        '
        Me.CBX_BitPlaceD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_BitPlaceD, "CBX_BitPlaceD")
        Me.CBX_BitPlaceD.Items.AddRange(New Object() {resources.GetString("CBX_BitPlaceD.Items"), resources.GetString("CBX_BitPlaceD.Items1"), resources.GetString("CBX_BitPlaceD.Items2"), resources.GetString("CBX_BitPlaceD.Items3"), resources.GetString("CBX_BitPlaceD.Items4"), resources.GetString("CBX_BitPlaceD.Items5"), resources.GetString("CBX_BitPlaceD.Items6"), resources.GetString("CBX_BitPlaceD.Items7")})
        Me.CBX_BitPlaceD.Name = "CBX_BitPlaceD"
        '
        'CBX_BitPlaceE
        '
        Me.CBX_BitPlaceE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_BitPlaceE, "CBX_BitPlaceE")
        Me.CBX_BitPlaceE.Items.AddRange(New Object() {resources.GetString("CBX_BitPlaceE.Items"), resources.GetString("CBX_BitPlaceE.Items1"), resources.GetString("CBX_BitPlaceE.Items2"), resources.GetString("CBX_BitPlaceE.Items3"), resources.GetString("CBX_BitPlaceE.Items4"), resources.GetString("CBX_BitPlaceE.Items5"), resources.GetString("CBX_BitPlaceE.Items6"), resources.GetString("CBX_BitPlaceE.Items7")})
        Me.CBX_BitPlaceE.Name = "CBX_BitPlaceE"
        '
        'CBX_BitPlaceF
        '
        Me.CBX_BitPlaceF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_BitPlaceF, "CBX_BitPlaceF")
        Me.CBX_BitPlaceF.Items.AddRange(New Object() {resources.GetString("CBX_BitPlaceF.Items"), resources.GetString("CBX_BitPlaceF.Items1"), resources.GetString("CBX_BitPlaceF.Items2"), resources.GetString("CBX_BitPlaceF.Items3"), resources.GetString("CBX_BitPlaceF.Items4"), resources.GetString("CBX_BitPlaceF.Items5"), resources.GetString("CBX_BitPlaceF.Items6"), resources.GetString("CBX_BitPlaceF.Items7")})
        Me.CBX_BitPlaceF.Name = "CBX_BitPlaceF"
        '
        'CBX_BitPlaceG
        '
        Me.CBX_BitPlaceG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_BitPlaceG, "CBX_BitPlaceG")
        Me.CBX_BitPlaceG.Items.AddRange(New Object() {resources.GetString("CBX_BitPlaceG.Items"), resources.GetString("CBX_BitPlaceG.Items1"), resources.GetString("CBX_BitPlaceG.Items2"), resources.GetString("CBX_BitPlaceG.Items3"), resources.GetString("CBX_BitPlaceG.Items4"), resources.GetString("CBX_BitPlaceG.Items5"), resources.GetString("CBX_BitPlaceG.Items6"), resources.GetString("CBX_BitPlaceG.Items7")})
        Me.CBX_BitPlaceG.Name = "CBX_BitPlaceG"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        '
        'LBL_BitPlaceA1
        '
        resources.ApplyResources(Me.LBL_BitPlaceA1, "LBL_BitPlaceA1")
        Me.LBL_BitPlaceA1.Name = "LBL_BitPlaceA1"
        '
        'LBL_BitPlaceB1
        '
        resources.ApplyResources(Me.LBL_BitPlaceB1, "LBL_BitPlaceB1")
        Me.LBL_BitPlaceB1.Name = "LBL_BitPlaceB1"
        '
        'LBL_BitPlaceC1
        '
        resources.ApplyResources(Me.LBL_BitPlaceC1, "LBL_BitPlaceC1")
        Me.LBL_BitPlaceC1.Name = "LBL_BitPlaceC1"
        '
        'LBL_BitPlaceD1
        '
        resources.ApplyResources(Me.LBL_BitPlaceD1, "LBL_BitPlaceD1")
        Me.LBL_BitPlaceD1.Name = "LBL_BitPlaceD1"
        '
        'LBL_BitPlaceE1
        '
        resources.ApplyResources(Me.LBL_BitPlaceE1, "LBL_BitPlaceE1")
        Me.LBL_BitPlaceE1.Name = "LBL_BitPlaceE1"
        '
        'LBL_BitPlaceF1
        '
        resources.ApplyResources(Me.LBL_BitPlaceF1, "LBL_BitPlaceF1")
        Me.LBL_BitPlaceF1.Name = "LBL_BitPlaceF1"
        '
        'LBL_BitPlaceG1
        '
        resources.ApplyResources(Me.LBL_BitPlaceG1, "LBL_BitPlaceG1")
        Me.LBL_BitPlaceG1.Name = "LBL_BitPlaceG1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox8, "ComboBox8")
        Me.ComboBox8.Items.AddRange(New Object() {resources.GetString("ComboBox8.Items"), resources.GetString("ComboBox8.Items1"), resources.GetString("ComboBox8.Items2"), resources.GetString("ComboBox8.Items3"), resources.GetString("ComboBox8.Items4"), resources.GetString("ComboBox8.Items5"), resources.GetString("ComboBox8.Items6"), resources.GetString("ComboBox8.Items7"), resources.GetString("ComboBox8.Items8"), resources.GetString("ComboBox8.Items9"), resources.GetString("ComboBox8.Items10"), resources.GetString("ComboBox8.Items11"), resources.GetString("ComboBox8.Items12"), resources.GetString("ComboBox8.Items13"), resources.GetString("ComboBox8.Items14"), resources.GetString("ComboBox8.Items15"), resources.GetString("ComboBox8.Items16"), resources.GetString("ComboBox8.Items17"), resources.GetString("ComboBox8.Items18"), resources.GetString("ComboBox8.Items19"), resources.GetString("ComboBox8.Items20"), resources.GetString("ComboBox8.Items21"), resources.GetString("ComboBox8.Items22"), resources.GetString("ComboBox8.Items23"), resources.GetString("ComboBox8.Items24"), resources.GetString("ComboBox8.Items25"), resources.GetString("ComboBox8.Items26"), resources.GetString("ComboBox8.Items27"), resources.GetString("ComboBox8.Items28"), resources.GetString("ComboBox8.Items29"), resources.GetString("ComboBox8.Items30"), resources.GetString("ComboBox8.Items31"), resources.GetString("ComboBox8.Items32"), resources.GetString("ComboBox8.Items33"), resources.GetString("ComboBox8.Items34"), resources.GetString("ComboBox8.Items35")})
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Sorted = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'CBK_ArrayData
        '
        resources.ApplyResources(Me.CBK_ArrayData, "CBK_ArrayData")
        Me.CBK_ArrayData.Name = "CBK_ArrayData"
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox11, "ComboBox11")
        Me.ComboBox11.Items.AddRange(New Object() {resources.GetString("ComboBox11.Items"), resources.GetString("ComboBox11.Items1"), resources.GetString("ComboBox11.Items2")})
        Me.ComboBox11.Name = "ComboBox11"
        '
        'InvertCheck
        '
        resources.ApplyResources(Me.InvertCheck, "InvertCheck")
        Me.InvertCheck.Name = "InvertCheck"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        '
        'Button3
        '
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        '
        'Button5
        '
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        '
        'TB_DataOutput
        '
        resources.ApplyResources(Me.TB_DataOutput, "TB_DataOutput")
        Me.TB_DataOutput.Name = "TB_DataOutput"
        Me.TB_DataOutput.ReadOnly = True
        '
        'GP_MakaDataTable
        '
        Me.GP_MakaDataTable.Controls.Add(Me.BTN_TXT_Save)
        Me.GP_MakaDataTable.Controls.Add(Me.CBK_Ascii)
        Me.GP_MakaDataTable.Controls.Add(Me.CBK_P_OnOff)
        Me.GP_MakaDataTable.Controls.Add(Me.BTN_Make_Speci_Data)
        Me.GP_MakaDataTable.Controls.Add(Me.Button5)
        Me.GP_MakaDataTable.Controls.Add(Me.TB_DataOutput)
        resources.ApplyResources(Me.GP_MakaDataTable, "GP_MakaDataTable")
        Me.GP_MakaDataTable.Name = "GP_MakaDataTable"
        Me.GP_MakaDataTable.TabStop = False
        '
        'BTN_TXT_Save
        '
        resources.ApplyResources(Me.BTN_TXT_Save, "BTN_TXT_Save")
        Me.BTN_TXT_Save.Name = "BTN_TXT_Save"
        '
        'CBK_Ascii
        '
        resources.ApplyResources(Me.CBK_Ascii, "CBK_Ascii")
        Me.CBK_Ascii.Name = "CBK_Ascii"
        '
        'CBK_P_OnOff
        '
        resources.ApplyResources(Me.CBK_P_OnOff, "CBK_P_OnOff")
        Me.CBK_P_OnOff.Name = "CBK_P_OnOff"
        '
        'BTN_Make_Speci_Data
        '
        resources.ApplyResources(Me.BTN_Make_Speci_Data, "BTN_Make_Speci_Data")
        Me.BTN_Make_Speci_Data.Name = "BTN_Make_Speci_Data"
        '
        'CommentSign
        '
        resources.ApplyResources(Me.CommentSign, "CommentSign")
        Me.CommentSign.Name = "CommentSign"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'DataByte
        '
        resources.ApplyResources(Me.DataByte, "DataByte")
        Me.DataByte.Name = "DataByte"
        '
        'Databf
        '
        resources.ApplyResources(Me.Databf, "Databf")
        Me.Databf.Name = "Databf"
        '
        'Databb
        '
        resources.ApplyResources(Me.Databb, "Databb")
        Me.Databb.Name = "Databb"
        '
        'Datahb
        '
        resources.ApplyResources(Me.Datahb, "Datahb")
        Me.Datahb.Name = "Datahb"
        '
        'Datahf
        '
        resources.ApplyResources(Me.Datahf, "Datahf")
        Me.Datahf.Name = "Datahf"
        '
        'Datadb
        '
        resources.ApplyResources(Me.Datadb, "Datadb")
        Me.Datadb.Name = "Datadb"
        '
        'Datadf
        '
        resources.ApplyResources(Me.Datadf, "Datadf")
        Me.Datadf.Name = "Datadf"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'PB_Zeichen
        '
        Me.PB_Zeichen.BackColor = System.Drawing.Color.White
        Me.PB_Zeichen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PB_Zeichen, "PB_Zeichen")
        Me.PB_Zeichen.Name = "PB_Zeichen"
        Me.PB_Zeichen.TabStop = False
        '
        'BTN_Display1
        '
        resources.ApplyResources(Me.BTN_Display1, "BTN_Display1")
        Me.BTN_Display1.Name = "BTN_Display1"
        '
        'BTN_Display2
        '
        resources.ApplyResources(Me.BTN_Display2, "BTN_Display2")
        Me.BTN_Display2.Name = "BTN_Display2"
        '
        'BTN_Display3
        '
        resources.ApplyResources(Me.BTN_Display3, "BTN_Display3")
        Me.BTN_Display3.Name = "BTN_Display3"
        '
        'BTN_Display4
        '
        resources.ApplyResources(Me.BTN_Display4, "BTN_Display4")
        Me.BTN_Display4.Name = "BTN_Display4"
        '
        'BTN_Display5
        '
        resources.ApplyResources(Me.BTN_Display5, "BTN_Display5")
        Me.BTN_Display5.Name = "BTN_Display5"
        '
        'BTN_Display6
        '
        resources.ApplyResources(Me.BTN_Display6, "BTN_Display6")
        Me.BTN_Display6.Name = "BTN_Display6"
        '
        'BTN_Display7
        '
        resources.ApplyResources(Me.BTN_Display7, "BTN_Display7")
        Me.BTN_Display7.Name = "BTN_Display7"
        '
        'BTN_Display8
        '
        resources.ApplyResources(Me.BTN_Display8, "BTN_Display8")
        Me.BTN_Display8.Name = "BTN_Display8"
        '
        'BTN_Save_All_Pic
        '
        resources.ApplyResources(Me.BTN_Save_All_Pic, "BTN_Save_All_Pic")
        Me.BTN_Save_All_Pic.Name = "BTN_Save_All_Pic"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox9, "ComboBox9")
        Me.ComboBox9.Items.AddRange(New Object() {resources.GetString("ComboBox9.Items"), resources.GetString("ComboBox9.Items1"), resources.GetString("ComboBox9.Items2"), resources.GetString("ComboBox9.Items3"), resources.GetString("ComboBox9.Items4"), resources.GetString("ComboBox9.Items5"), resources.GetString("ComboBox9.Items6"), resources.GetString("ComboBox9.Items7"), resources.GetString("ComboBox9.Items8"), resources.GetString("ComboBox9.Items9"), resources.GetString("ComboBox9.Items10"), resources.GetString("ComboBox9.Items11"), resources.GetString("ComboBox9.Items12"), resources.GetString("ComboBox9.Items13"), resources.GetString("ComboBox9.Items14"), resources.GetString("ComboBox9.Items15")})
        Me.ComboBox9.Name = "ComboBox9"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox10, "ComboBox10")
        Me.ComboBox10.Items.AddRange(New Object() {resources.GetString("ComboBox10.Items"), resources.GetString("ComboBox10.Items1"), resources.GetString("ComboBox10.Items2")})
        Me.ComboBox10.Name = "ComboBox10"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.ComboBox10)
        Me.GroupBox3.Controls.Add(Me.CommentSign)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.DataByte)
        Me.GroupBox3.Controls.Add(Me.Databf)
        Me.GroupBox3.Controls.Add(Me.Databb)
        Me.GroupBox3.Controls.Add(Me.Datahb)
        Me.GroupBox3.Controls.Add(Me.Datahf)
        Me.GroupBox3.Controls.Add(Me.Datadb)
        Me.GroupBox3.Controls.Add(Me.Datadf)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.ComboBox11)
        Me.GroupBox3.Controls.Add(Me.CBK_ArrayData)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'GP_Specifig_Signs
        '
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_DisplayUP8)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_DisplayUP2)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_DisplayUP1)
        Me.GP_Specifig_Signs.Controls.Add(Me.PB_Zeichen)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_Display2)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_Display1)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_Display3)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_Display4)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_Display5)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_Display6)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_Display7)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_Display8)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_DisplayUP3)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_DisplayUP4)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_DisplayUP5)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_DisplayUP6)
        Me.GP_Specifig_Signs.Controls.Add(Me.BTN_DisplayUP7)
        resources.ApplyResources(Me.GP_Specifig_Signs, "GP_Specifig_Signs")
        Me.GP_Specifig_Signs.Name = "GP_Specifig_Signs"
        Me.GP_Specifig_Signs.TabStop = False
        '
        'BTN_DisplayUP8
        '
        resources.ApplyResources(Me.BTN_DisplayUP8, "BTN_DisplayUP8")
        Me.BTN_DisplayUP8.Name = "BTN_DisplayUP8"
        '
        'BTN_DisplayUP2
        '
        resources.ApplyResources(Me.BTN_DisplayUP2, "BTN_DisplayUP2")
        Me.BTN_DisplayUP2.Name = "BTN_DisplayUP2"
        '
        'BTN_DisplayUP1
        '
        resources.ApplyResources(Me.BTN_DisplayUP1, "BTN_DisplayUP1")
        Me.BTN_DisplayUP1.Name = "BTN_DisplayUP1"
        '
        'BTN_DisplayUP3
        '
        resources.ApplyResources(Me.BTN_DisplayUP3, "BTN_DisplayUP3")
        Me.BTN_DisplayUP3.Name = "BTN_DisplayUP3"
        '
        'BTN_DisplayUP4
        '
        resources.ApplyResources(Me.BTN_DisplayUP4, "BTN_DisplayUP4")
        Me.BTN_DisplayUP4.Name = "BTN_DisplayUP4"
        '
        'BTN_DisplayUP5
        '
        resources.ApplyResources(Me.BTN_DisplayUP5, "BTN_DisplayUP5")
        Me.BTN_DisplayUP5.Name = "BTN_DisplayUP5"
        '
        'BTN_DisplayUP6
        '
        resources.ApplyResources(Me.BTN_DisplayUP6, "BTN_DisplayUP6")
        Me.BTN_DisplayUP6.Name = "BTN_DisplayUP6"
        '
        'BTN_DisplayUP7
        '
        resources.ApplyResources(Me.BTN_DisplayUP7, "BTN_DisplayUP7")
        Me.BTN_DisplayUP7.Name = "BTN_DisplayUP7"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceB)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceA)
        Me.GroupBox5.Controls.Add(Me.CBX_BitPlaceP)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceP1)
        Me.GroupBox5.Controls.Add(Me.CBX_BitPlaceG)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceA1)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceB1)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceC1)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceD1)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceE1)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceF1)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceG1)
        Me.GroupBox5.Controls.Add(Me.CBX_BitPlaceB)
        Me.GroupBox5.Controls.Add(Me.CBX_BitPlaceA)
        Me.GroupBox5.Controls.Add(Me.CBX_BitPlaceD)
        Me.GroupBox5.Controls.Add(Me.CBX_BitPlaceE)
        Me.GroupBox5.Controls.Add(Me.CBX_BitPlaceC)
        Me.GroupBox5.Controls.Add(Me.CBX_BitPlaceF)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceD)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceC)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceE)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceF)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceP)
        Me.GroupBox5.Controls.Add(Me.LBL_BitPlaceG)
        Me.GroupBox5.Controls.Add(Me.InvertCheck)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'LBL_BitPlaceB
        '
        resources.ApplyResources(Me.LBL_BitPlaceB, "LBL_BitPlaceB")
        Me.LBL_BitPlaceB.Name = "LBL_BitPlaceB"
        '
        'LBL_BitPlaceA
        '
        resources.ApplyResources(Me.LBL_BitPlaceA, "LBL_BitPlaceA")
        Me.LBL_BitPlaceA.Name = "LBL_BitPlaceA"
        '
        'CBX_BitPlaceP
        '
        Me.CBX_BitPlaceP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CBX_BitPlaceP, "CBX_BitPlaceP")
        Me.CBX_BitPlaceP.Items.AddRange(New Object() {resources.GetString("CBX_BitPlaceP.Items"), resources.GetString("CBX_BitPlaceP.Items1"), resources.GetString("CBX_BitPlaceP.Items2"), resources.GetString("CBX_BitPlaceP.Items3"), resources.GetString("CBX_BitPlaceP.Items4"), resources.GetString("CBX_BitPlaceP.Items5"), resources.GetString("CBX_BitPlaceP.Items6"), resources.GetString("CBX_BitPlaceP.Items7"), resources.GetString("CBX_BitPlaceP.Items8")})
        Me.CBX_BitPlaceP.Name = "CBX_BitPlaceP"
        '
        'LBL_BitPlaceP1
        '
        resources.ApplyResources(Me.LBL_BitPlaceP1, "LBL_BitPlaceP1")
        Me.LBL_BitPlaceP1.Name = "LBL_BitPlaceP1"
        '
        'LBL_BitPlaceD
        '
        resources.ApplyResources(Me.LBL_BitPlaceD, "LBL_BitPlaceD")
        Me.LBL_BitPlaceD.Name = "LBL_BitPlaceD"
        '
        'LBL_BitPlaceC
        '
        resources.ApplyResources(Me.LBL_BitPlaceC, "LBL_BitPlaceC")
        Me.LBL_BitPlaceC.Name = "LBL_BitPlaceC"
        '
        'LBL_BitPlaceE
        '
        resources.ApplyResources(Me.LBL_BitPlaceE, "LBL_BitPlaceE")
        Me.LBL_BitPlaceE.Name = "LBL_BitPlaceE"
        '
        'LBL_BitPlaceF
        '
        resources.ApplyResources(Me.LBL_BitPlaceF, "LBL_BitPlaceF")
        Me.LBL_BitPlaceF.Name = "LBL_BitPlaceF"
        '
        'LBL_BitPlaceP
        '
        resources.ApplyResources(Me.LBL_BitPlaceP, "LBL_BitPlaceP")
        Me.LBL_BitPlaceP.Name = "LBL_BitPlaceP"
        '
        'LBL_BitPlaceG
        '
        resources.ApplyResources(Me.LBL_BitPlaceG, "LBL_BitPlaceG")
        Me.LBL_BitPlaceG.Name = "LBL_BitPlaceG"
        '
        'Button16
        '
        resources.ApplyResources(Me.Button16, "Button16")
        Me.Button16.Name = "Button16"
        '
        'BTN_Save_S7D
        '
        resources.ApplyResources(Me.BTN_Save_S7D, "BTN_Save_S7D")
        Me.BTN_Save_S7D.Name = "BTN_Save_S7D"
        '
        'BTN_Load_S7D
        '
        resources.ApplyResources(Me.BTN_Load_S7D, "BTN_Load_S7D")
        Me.BTN_Load_S7D.Name = "BTN_Load_S7D"
        '
        'TB_SignName
        '
        resources.ApplyResources(Me.TB_SignName, "TB_SignName")
        Me.TB_SignName.Name = "TB_SignName"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'CBK_SegmentP
        '
        resources.ApplyResources(Me.CBK_SegmentP, "CBK_SegmentP")
        Me.CBK_SegmentP.BackColor = System.Drawing.Color.RosyBrown
        Me.CBK_SegmentP.Name = "CBK_SegmentP"
        Me.CBK_SegmentP.UseVisualStyleBackColor = False
        '
        'CBK_P_ON
        '
        resources.ApplyResources(Me.CBK_P_ON, "CBK_P_ON")
        Me.CBK_P_ON.Name = "CBK_P_ON"
        '
        'GP_Display
        '
        Me.GP_Display.Controls.Add(Me.CBK_SegmentB)
        Me.GP_Display.Controls.Add(Me.CBK_SegmentC)
        Me.GP_Display.Controls.Add(Me.CBK_SegmentD)
        Me.GP_Display.Controls.Add(Me.CBK_SegmentE)
        Me.GP_Display.Controls.Add(Me.CBK_SegmentF)
        Me.GP_Display.Controls.Add(Me.CBK_SegmentG)
        Me.GP_Display.Controls.Add(Me.Button16)
        Me.GP_Display.Controls.Add(Me.TB_SignName)
        Me.GP_Display.Controls.Add(Me.Label16)
        Me.GP_Display.Controls.Add(Me.CBK_SegmentP)
        Me.GP_Display.Controls.Add(Me.CBK_SegmentA)
        Me.GP_Display.Controls.Add(Me.ComboBox8)
        Me.GP_Display.Controls.Add(Me.Label10)
        Me.GP_Display.Controls.Add(Me.CBK_P_ON)
        Me.GP_Display.Controls.Add(Me.TextBox1)
        Me.GP_Display.Controls.Add(Me.Label9)
        resources.ApplyResources(Me.GP_Display, "GP_Display")
        Me.GP_Display.Name = "GP_Display"
        Me.GP_Display.TabStop = False
        '
        'BTN_Print
        '
        resources.ApplyResources(Me.BTN_Print, "BTN_Print")
        Me.BTN_Print.Name = "BTN_Print"
        '
        'PD_Zeichen
        '
        '
        'PrintDialog1
        '
        '
        'Button4
        '
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        '
        'CBK_Always_P
        '
        resources.ApplyResources(Me.CBK_Always_P, "CBK_Always_P")
        Me.CBK_Always_P.Name = "CBK_Always_P"
        '
        'GP_Specifig_Signs_Menu
        '
        Me.GP_Specifig_Signs_Menu.Controls.Add(Me.ComboBox9)
        Me.GP_Specifig_Signs_Menu.Controls.Add(Me.CBK_Always_P)
        Me.GP_Specifig_Signs_Menu.Controls.Add(Me.BTN_Print)
        Me.GP_Specifig_Signs_Menu.Controls.Add(Me.BTN_Save_All_Pic)
        Me.GP_Specifig_Signs_Menu.Controls.Add(Me.BTN_Save_S7D)
        Me.GP_Specifig_Signs_Menu.Controls.Add(Me.BTN_Load_S7D)
        resources.ApplyResources(Me.GP_Specifig_Signs_Menu, "GP_Specifig_Signs_Menu")
        Me.GP_Specifig_Signs_Menu.Name = "GP_Specifig_Signs_Menu"
        Me.GP_Specifig_Signs_Menu.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GP_Specifig_Signs_Menu)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.GP_Display)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GP_Specifig_Signs)
        Me.Controls.Add(Me.GP_MakaDataTable)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.GP_MakaDataTable.ResumeLayout(False)
        Me.GP_MakaDataTable.PerformLayout()
        CType(Me.PB_Zeichen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GP_Specifig_Signs.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GP_Display.ResumeLayout(False)
        Me.GP_Display.PerformLayout()
        Me.GP_Specifig_Signs_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
