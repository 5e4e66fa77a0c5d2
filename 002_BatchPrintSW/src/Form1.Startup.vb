Imports Ionic.Zip
Imports Base

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim m_cExcel As New clsExcel  'the Excel class
    ''' <summary>
    ''' A new PrinterSettings starts on the system default printer until another one is chosen.
    ''' </summary>
    Dim m_oPrinterSettings As System.Drawing.Printing.PrinterSettings = New System.Drawing.Printing.PrinterSettings  'Used when user changes printers.
    Private WithEvents m_cDGV_to_XLS As New clsDGV_to_XLS 'The user moves a datagridview to an Excel worksheet

    Sub New()
        InitializeComponent()
        ' Written before the settings load, so the log has an initialization entry even if loading
        ' fails.
        clsLogToFile.WriteToErrorLog(clsLogToFile.Title.Initialization, "", "")

        ' Created after InitializeComponent so the controls already exist when LoadFormSettings
        ' receives the form.
        m_cMainFormSettings = New clsMainFormSettings()
        ' Anything set later in this constructor replaces what this call put on the same controls;
        ' the preview option and chkConfigToPart therefore always start checked.
        m_cMainFormSettings.LoadFormSettings(Me)

        'Force all decimals to use "." as separator
        System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture("en-US")

        'Use the form level variable to store the path to SolidWorks
        txtFileCountBeforeRestartSW.Visible = False
        txtSWPath.Visible = False

        'From the menu, we can popup the HelpAndVersion and frmOptions forms but we only show those options after the user has clicked "Show All Options"
        btnOptions.Visible = False

        ' The lblHide handlers are called directly with Nothing for sender and e, so they must not
        ' rely on either argument.
        If m_cMainFormSettings.FirstRunOnThisPC = False Then
            lblHide1_Click(Nothing, Nothing)
            lblHide2_Click(Nothing, Nothing)
            lblHide3_Click(Nothing, Nothing)
        Else
            'Uncheck all "Save to" options
            chkSaveToCATIA.Checked = False
            ' These are cleared only on the first run on a PC; on later runs they keep the state
            ' the form has after LoadFormSettings.
            chkExport_ToDWG.Checked = False
            chkSaveToDXF.Checked = False
            chkSaveToeDrawings.Checked = False
            chkSaveToIGES.Checked = False
            chkSaveToJPG.Checked = False
            chkConvert_ToPDF.Checked = False
            chkSaveToSTEP.Checked = False
            chkSaveToSTL.Checked = False
            chkSaveToTIF.Checked = False

            'check the write to row for group 2
            optFileLocationInExcelLoadList.Checked = True
        End If

        ' X = -2 shifts each panel two pixels past the left edge of its container, while Y
        ' keeps its designer value.
        TableLayoutPanel1.Location = New Point(-2, TableLayoutPanel1.Location.Y)
        TableLayoutPanel2.Location = New Point(-2, TableLayoutPanel2.Location.Y)
        TableLayoutPanel3.Location = New Point(-2, TableLayoutPanel3.Location.Y)

        'Get the command line arguments
        Dim args() As String = Environment.GetCommandLineArgs()

        'Did the user pass an argument?
        If args.Length > 1 Then
            'Retreive the argument (should be the PrintPathFromSW
            m_sPartsFromArg = args(1)
        End If

        'Default is to preview the change(s)
        radReplace_Text__Preview.Checked = True

        'Check the config to part
        chkConfigToPart.Checked = True

        'change the text "Delete Design Tables From..." to be more specific
        txtSaveConfig2.Text = "Delete Design Tables From the Newly Created Files"

        ' This replaces the designer text at runtime.
        txtConvert_SaveSheetsToIndividualPDF.Text = "Save Sheets to Individual PDF and Add Sheet Name as Suffix to the new file name"

        'Hide the list box
        ListBoxTempBOM.Visible = False
        GroupBox8.Visible = False
        GroupBox24.Visible = False
        GroupBox25.Visible = False

        'Hide un-needed elements of the UserDGV userControl
        UserDGV_FileSelection_Dependents.btnClearList.Visible = False
    End Sub

#Region "Buttons"
    ''' <summary>
    ''' The dialog is modal; this handler returns only after it is closed.
    ''' </summary>
    Private Sub btnr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnr.Click
        Dim tfrTemp As New tfr
        tfrTemp.ShowDialog()
    End Sub
#End Region

    ''' <summary>
    ''' ShowDialog blocks the caller until the splash screen is closed.
    ''' </summary>
    Private Sub ShowSplash()
        Dim frmSplashScreen As New Base.frmSplashScreen
        frmSplashScreen.ShowDialog()
    End Sub


End Class
