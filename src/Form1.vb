' Hosts the application's entry point, which shows the default instance of this form, and declares
' the form's controls and the private state shared across the class. Main runs the message loop,
' the constructor builds the controls through InitializeComponent, and Dispose releases the
' designer's component container before the base form. Controls are declared WithEvents so that
' Handles clauses can bind their events. The trailing fields hold Boolean flags, an eight-element
' bit array, three configuration slots and a text encoding for the rest of the class to share.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' STAThread puts the UI thread in a single-threaded apartment, which Windows Forms needs for
    ''' the open, save and print dialogs declared below and for clipboard access.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' My.Forms.Form1 creates the default instance on first access, so this call constructs the
        ' form and then blocks in the message loop until that form closes.
        Application.Run(My.Forms.Form1)
    End Sub
    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs, so any setup that touches them belongs
    ''' after that call; field initializers such as the one for Specific_Data run earlier, before
    ''' the constructor body.
    ''' </summary>
    Sub New()
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

#Region " Windows Form-Designer generierter Code "

    ' Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' disposing is True on an explicit Dispose call and False when called from the finalizer, so
    ''' the component container is released only on the explicit path, while the base call runs in
    ''' both cases.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        'Nicht mehr benötigte Ressourcen freigeben
        If disposing Then
            ' components may still be Nothing, so it is checked before being disposed.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs last and on every path, because it destroys the window handle and
        ' disposes the child controls.
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses; assigning a new
    ''' control to one of these fields moves those bindings to the new instance.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents InvertCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CommentSign As System.Windows.Forms.TextBox
    Friend WithEvents DataByte As System.Windows.Forms.TextBox
    Friend WithEvents Databf As System.Windows.Forms.TextBox
    Friend WithEvents Databb As System.Windows.Forms.TextBox
    Friend WithEvents Datahb As System.Windows.Forms.TextBox
    Friend WithEvents Datahf As System.Windows.Forms.TextBox
    Friend WithEvents Datadb As System.Windows.Forms.TextBox
    Friend WithEvents Datadf As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PB_Zeichen As System.Windows.Forms.PictureBox
    Friend WithEvents SFD_SavePicture As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch the controls
    ''' directly but hold up the form while they run.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents OFD_SpecificData As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SFD_SpecificData As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BTN_Display1 As System.Windows.Forms.Button
    Friend WithEvents BTN_Display2 As System.Windows.Forms.Button
    Friend WithEvents BTN_Display3 As System.Windows.Forms.Button
    Friend WithEvents BTN_Display4 As System.Windows.Forms.Button
    Friend WithEvents BTN_Display5 As System.Windows.Forms.Button
    Friend WithEvents BTN_Display6 As System.Windows.Forms.Button
    Friend WithEvents BTN_Display7 As System.Windows.Forms.Button
    Friend WithEvents BTN_Display8 As System.Windows.Forms.Button
    Friend WithEvents BTN_DisplayUP1 As System.Windows.Forms.Button
    Friend WithEvents BTN_DisplayUP2 As System.Windows.Forms.Button
    Friend WithEvents BTN_DisplayUP3 As System.Windows.Forms.Button
    Friend WithEvents BTN_DisplayUP4 As System.Windows.Forms.Button
    Friend WithEvents BTN_DisplayUP5 As System.Windows.Forms.Button
    Friend WithEvents BTN_DisplayUP6 As System.Windows.Forms.Button
    Friend WithEvents BTN_DisplayUP7 As System.Windows.Forms.Button
    Friend WithEvents BTN_DisplayUP8 As System.Windows.Forms.Button
    Friend WithEvents BTN_Save_S7D As System.Windows.Forms.Button
    Friend WithEvents BTN_Load_S7D As System.Windows.Forms.Button
    Friend WithEvents BTN_Save_All_Pic As System.Windows.Forms.Button
    Friend WithEvents BTN_Make_Speci_Data As System.Windows.Forms.Button
    Friend WithEvents TB_DataOutput As System.Windows.Forms.TextBox
    Friend WithEvents TB_SignName As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The eight segment check boxes, A through G plus P, pair by letter with the eight
    ''' CBX_BitPlace combo boxes and with the two sets of LBL_BitPlace labels.
    ''' </summary>
    Friend WithEvents CBK_SegmentA As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_SegmentB As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_SegmentC As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_SegmentD As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_SegmentE As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_SegmentF As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_SegmentG As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_SegmentP As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_P_ON As System.Windows.Forms.CheckBox
    Friend WithEvents CBK_P_OnOff As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CBK_ArrayData As System.Windows.Forms.CheckBox
    Friend WithEvents CBX_BitPlaceA As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_BitPlaceB As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_BitPlaceC As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_BitPlaceD As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_BitPlaceE As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_BitPlaceF As System.Windows.Forms.ComboBox
    Friend WithEvents CBX_BitPlaceG As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_BitPlaceA As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceB As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceD As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceC As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceF As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceE As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceP As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceG As System.Windows.Forms.Label
    Friend WithEvents GP_MakaDataTable As System.Windows.Forms.GroupBox
    Friend WithEvents GP_Display As System.Windows.Forms.GroupBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GP_Specifig_Signs As System.Windows.Forms.GroupBox
    Friend WithEvents PD_Zeichen As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents BTN_Print As System.Windows.Forms.Button
    Friend WithEvents CBK_Ascii As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents BTN_TXT_Save As System.Windows.Forms.Button
    Friend WithEvents GP_Specifig_Signs_Menu As System.Windows.Forms.GroupBox
    Friend WithEvents CBK_Always_P As System.Windows.Forms.CheckBox
    Friend WithEvents CBX_BitPlaceP As System.Windows.Forms.ComboBox
    Friend WithEvents LBL_BitPlaceA1 As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceB1 As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceC1 As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceD1 As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceE1 As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceF1 As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceG1 As System.Windows.Forms.Label
    Friend WithEvents LBL_BitPlaceP1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    ''' <summary>
    ''' Start, Change_Display and Zeichen_Stop begin as False, the default for Boolean fields.
    ''' </summary>
    Private Start As Boolean
    ''' <summary>
    ''' The upper bound 2 gives three elements, indices 0 to 2, and the array is created together
    ''' with the form.
    ''' </summary>
    Private Sign_Config_ASM_C_BAT_AVR(2) As C_ConfigData
    ''' <summary>
    ''' The New in the declaration creates this object when the form is constructed, before
    ''' InitializeComponent runs.
    ''' </summary>
    Private Specific_Data As New C_Specific_Sign
    Private Const Faktor As Integer = 3
    ''' <summary>
    ''' Encoding.UTF8 carries a byte order mark as its preamble, so a StreamWriter built with this
    ''' encoding writes that mark at the start of a file.
    ''' </summary>
    Private enc As System.Text.Encoding = System.Text.Encoding.UTF8
    Private Change_Display As Boolean
    ''' <summary>
    ''' The upper bound 7 gives eight elements, indices 0 to 7, all False at start.
    ''' </summary>
    Private Bit(7) As Boolean
    Private Zeichen_Stop As Boolean
    ''' <summary>
    ''' The explicit False matches the Boolean default, so the flag starts cleared either way.
    ''' </summary>
    Private DataChange As Boolean = False
End Class
