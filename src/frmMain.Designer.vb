<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.cmdProcessAllData = New System.Windows.Forms.Button()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpPreProcessingOptions = New System.Windows.Forms.GroupBox()
        Me.cmdDelEmptyLines = New System.Windows.Forms.Button()
        Me.cmdChangeCase = New System.Windows.Forms.Button()
        Me.cmdTrimInputs = New System.Windows.Forms.Button()
        Me.grpSource = New System.Windows.Forms.GroupBox()
        Me.cmdFromFile = New System.Windows.Forms.Button()
        Me.cmdFromClipBoard = New System.Windows.Forms.Button()
        Me.inpSourceData = New System.Windows.Forms.RichTextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpOutputs = New System.Windows.Forms.GroupBox()
        Me.mnuCopyListClipboard = New System.Windows.Forms.Button()
        Me.cmdGenerateCode = New System.Windows.Forms.Button()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdStringBuilder = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkIncludeUnnamedGroups = New System.Windows.Forms.CheckBox()
        Me.chkMatchCompleteLine = New System.Windows.Forms.CheckBox()
        Me.chkIgnoreCase = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkExcludeEmptyLines = New System.Windows.Forms.CheckBox()
        Me.chkTrimDataFields = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkExcludeEmptyInputLines = New System.Windows.Forms.CheckBox()
        Me.chkTrim = New System.Windows.Forms.CheckBox()
        Me.grpRegExVariables = New System.Windows.Forms.GroupBox()
        Me.cmdAddVariable = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.inpRegEx = New System.Windows.Forms.TextBox()
        Me.lstResults = New System.Windows.Forms.ListView()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExitApplication = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFindNext = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.DlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuChangeCase = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AllLowerCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllUpperCaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutputOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuShowCorrespondingSourceLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLaunchStringBuilder = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tabs.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpPreProcessingOptions.SuspendLayout()
        Me.grpSource.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpOutputs.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpRegExVariables.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.mnuChangeCase.SuspendLayout()
        Me.mnuOutputOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdProcessAllData
        '
        Me.cmdProcessAllData.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessAllData.Location = New System.Drawing.Point(708, 108)
        Me.cmdProcessAllData.Name = "cmdProcessAllData"
        Me.cmdProcessAllData.Size = New System.Drawing.Size(419, 151)
        Me.cmdProcessAllData.TabIndex = 9
        Me.cmdProcessAllData.Text = "Process! (F5)"
        Me.cmdProcessAllData.UseVisualStyleBackColor = True
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.TabPage1)
        Me.Tabs.Controls.Add(Me.TabPage2)
        Me.Tabs.Location = New System.Drawing.Point(12, 27)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(1142, 702)
        Me.Tabs.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpPreProcessingOptions)
        Me.TabPage1.Controls.Add(Me.grpSource)
        Me.TabPage1.Controls.Add(Me.inpSourceData)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1134, 676)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Source Data (F2)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grpPreProcessingOptions
        '
        Me.grpPreProcessingOptions.Controls.Add(Me.cmdDelEmptyLines)
        Me.grpPreProcessingOptions.Controls.Add(Me.cmdChangeCase)
        Me.grpPreProcessingOptions.Controls.Add(Me.cmdTrimInputs)
        Me.grpPreProcessingOptions.Location = New System.Drawing.Point(294, 6)
        Me.grpPreProcessingOptions.Name = "grpPreProcessingOptions"
        Me.grpPreProcessingOptions.Size = New System.Drawing.Size(833, 55)
        Me.grpPreProcessingOptions.TabIndex = 13
        Me.grpPreProcessingOptions.TabStop = False
        Me.grpPreProcessingOptions.Text = "Input PreProcessing"
        '
        'cmdDelEmptyLines
        '
        Me.cmdDelEmptyLines.Location = New System.Drawing.Point(238, 17)
        Me.cmdDelEmptyLines.Name = "cmdDelEmptyLines"
        Me.cmdDelEmptyLines.Size = New System.Drawing.Size(110, 31)
        Me.cmdDelEmptyLines.TabIndex = 4
        Me.cmdDelEmptyLines.Text = "&Del Empty Lines"
        Me.cmdDelEmptyLines.UseVisualStyleBackColor = True
        '
        'cmdChangeCase
        '
        Me.cmdChangeCase.Location = New System.Drawing.Point(122, 16)
        Me.cmdChangeCase.Name = "cmdChangeCase"
        Me.cmdChangeCase.Size = New System.Drawing.Size(110, 32)
        Me.cmdChangeCase.TabIndex = 3
        Me.cmdChangeCase.Text = "&Change Case"
        Me.cmdChangeCase.UseVisualStyleBackColor = True
        '
        'cmdTrimInputs
        '
        Me.cmdTrimInputs.Location = New System.Drawing.Point(6, 16)
        Me.cmdTrimInputs.Name = "cmdTrimInputs"
        Me.cmdTrimInputs.Size = New System.Drawing.Size(110, 32)
        Me.cmdTrimInputs.TabIndex = 2
        Me.cmdTrimInputs.Text = "&Trim"
        Me.cmdTrimInputs.UseVisualStyleBackColor = True
        '
        'grpSource
        '
        Me.grpSource.Controls.Add(Me.cmdFromFile)
        Me.grpSource.Controls.Add(Me.cmdFromClipBoard)
        Me.grpSource.Location = New System.Drawing.Point(6, 3)
        Me.grpSource.Name = "grpSource"
        Me.grpSource.Size = New System.Drawing.Size(282, 59)
        Me.grpSource.TabIndex = 12
        Me.grpSource.TabStop = False
        Me.grpSource.Text = "Import Options"
        '
        'cmdFromFile
        '
        Me.cmdFromFile.Location = New System.Drawing.Point(122, 19)
        Me.cmdFromFile.Name = "cmdFromFile"
        Me.cmdFromFile.Size = New System.Drawing.Size(110, 32)
        Me.cmdFromFile.TabIndex = 1
        Me.cmdFromFile.Text = "&From File"
        Me.cmdFromFile.UseVisualStyleBackColor = True
        '
        'cmdFromClipBoard
        '
        Me.cmdFromClipBoard.Location = New System.Drawing.Point(6, 19)
        Me.cmdFromClipBoard.Name = "cmdFromClipBoard"
        Me.cmdFromClipBoard.Size = New System.Drawing.Size(110, 32)
        Me.cmdFromClipBoard.TabIndex = 0
        Me.cmdFromClipBoard.Text = "&From Clipboard"
        Me.cmdFromClipBoard.UseVisualStyleBackColor = True
        '
        'inpSourceData
        '
        Me.inpSourceData.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpSourceData.Location = New System.Drawing.Point(6, 68)
        Me.inpSourceData.Name = "inpSourceData"
        Me.inpSourceData.Size = New System.Drawing.Size(1122, 591)
        Me.inpSourceData.TabIndex = 5
        Me.inpSourceData.Text = ""
        Me.inpSourceData.WordWrap = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmdProcessAllData)
        Me.TabPage2.Controls.Add(Me.grpOutputs)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.grpRegExVariables)
        Me.TabPage2.Controls.Add(Me.lstResults)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1134, 676)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Regex Group Extraction (F3)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpOutputs
        '
        Me.grpOutputs.Controls.Add(Me.mnuCopyListClipboard)
        Me.grpOutputs.Controls.Add(Me.cmdGenerateCode)
        Me.grpOutputs.Controls.Add(Me.cmdExport)
        Me.grpOutputs.Controls.Add(Me.cmdStringBuilder)
        Me.grpOutputs.Location = New System.Drawing.Point(6, 199)
        Me.grpOutputs.Name = "grpOutputs"
        Me.grpOutputs.Size = New System.Drawing.Size(696, 60)
        Me.grpOutputs.TabIndex = 15
        Me.grpOutputs.TabStop = False
        Me.grpOutputs.Text = "List Options"
        '
        'mnuCopyListClipboard
        '
        Me.mnuCopyListClipboard.Location = New System.Drawing.Point(124, 19)
        Me.mnuCopyListClipboard.Name = "mnuCopyListClipboard"
        Me.mnuCopyListClipboard.Size = New System.Drawing.Size(110, 32)
        Me.mnuCopyListClipboard.TabIndex = 11
        Me.mnuCopyListClipboard.Text = "To Clipboard (CSV)"
        Me.mnuCopyListClipboard.UseVisualStyleBackColor = True
        '
        'cmdGenerateCode
        '
        Me.cmdGenerateCode.Location = New System.Drawing.Point(356, 19)
        Me.cmdGenerateCode.Name = "cmdGenerateCode"
        Me.cmdGenerateCode.Size = New System.Drawing.Size(110, 32)
        Me.cmdGenerateCode.TabIndex = 13
        Me.cmdGenerateCode.Text = "VB.NET Code ..."
        Me.cmdGenerateCode.UseVisualStyleBackColor = True
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(9, 19)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(110, 32)
        Me.cmdExport.TabIndex = 10
        Me.cmdExport.Text = "Export List as CSV"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdStringBuilder
        '
        Me.cmdStringBuilder.Location = New System.Drawing.Point(240, 19)
        Me.cmdStringBuilder.Name = "cmdStringBuilder"
        Me.cmdStringBuilder.Size = New System.Drawing.Size(110, 32)
        Me.cmdStringBuilder.TabIndex = 12
        Me.cmdStringBuilder.Text = "String Builder"
        Me.cmdStringBuilder.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkIncludeUnnamedGroups)
        Me.GroupBox4.Controls.Add(Me.chkMatchCompleteLine)
        Me.GroupBox4.Controls.Add(Me.chkIgnoreCase)
        Me.GroupBox4.Location = New System.Drawing.Point(474, 102)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(228, 91)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "RegEx Options"
        '
        'chkIncludeUnnamedGroups
        '
        Me.chkIncludeUnnamedGroups.AutoSize = True
        Me.chkIncludeUnnamedGroups.Location = New System.Drawing.Point(6, 65)
        Me.chkIncludeUnnamedGroups.Name = "chkIncludeUnnamedGroups"
        Me.chkIncludeUnnamedGroups.Size = New System.Drawing.Size(201, 17)
        Me.chkIncludeUnnamedGroups.TabIndex = 8
        Me.chkIncludeUnnamedGroups.Text = "Include Unnamed (numbered) groups"
        Me.chkIncludeUnnamedGroups.UseVisualStyleBackColor = True
        '
        'chkMatchCompleteLine
        '
        Me.chkMatchCompleteLine.AutoSize = True
        Me.chkMatchCompleteLine.Location = New System.Drawing.Point(6, 19)
        Me.chkMatchCompleteLine.Name = "chkMatchCompleteLine"
        Me.chkMatchCompleteLine.Size = New System.Drawing.Size(121, 17)
        Me.chkMatchCompleteLine.TabIndex = 6
        Me.chkMatchCompleteLine.Text = "&Match complete line"
        Me.chkMatchCompleteLine.UseVisualStyleBackColor = True
        '
        'chkIgnoreCase
        '
        Me.chkIgnoreCase.AutoSize = True
        Me.chkIgnoreCase.Location = New System.Drawing.Point(6, 42)
        Me.chkIgnoreCase.Name = "chkIgnoreCase"
        Me.chkIgnoreCase.Size = New System.Drawing.Size(83, 17)
        Me.chkIgnoreCase.TabIndex = 7
        Me.chkIgnoreCase.Text = "Ignore Case"
        Me.chkIgnoreCase.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkExcludeEmptyLines)
        Me.GroupBox3.Controls.Add(Me.chkTrimDataFields)
        Me.GroupBox3.Location = New System.Drawing.Point(240, 102)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(228, 91)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Output Post-Processing Options"
        '
        'chkExcludeEmptyLines
        '
        Me.chkExcludeEmptyLines.AutoSize = True
        Me.chkExcludeEmptyLines.Location = New System.Drawing.Point(6, 42)
        Me.chkExcludeEmptyLines.Name = "chkExcludeEmptyLines"
        Me.chkExcludeEmptyLines.Size = New System.Drawing.Size(202, 17)
        Me.chkExcludeEmptyLines.TabIndex = 5
        Me.chkExcludeEmptyLines.Text = "Exclude lines that don't match RegEx"
        Me.chkExcludeEmptyLines.UseVisualStyleBackColor = True
        '
        'chkTrimDataFields
        '
        Me.chkTrimDataFields.AutoSize = True
        Me.chkTrimDataFields.Location = New System.Drawing.Point(6, 19)
        Me.chkTrimDataFields.Name = "chkTrimDataFields"
        Me.chkTrimDataFields.Size = New System.Drawing.Size(102, 17)
        Me.chkTrimDataFields.TabIndex = 4
        Me.chkTrimDataFields.Text = "Trim Data Fields"
        Me.chkTrimDataFields.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkExcludeEmptyInputLines)
        Me.GroupBox2.Controls.Add(Me.chkTrim)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 102)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(228, 91)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Source Pre-Processing Options"
        '
        'chkExcludeEmptyInputLines
        '
        Me.chkExcludeEmptyInputLines.AutoSize = True
        Me.chkExcludeEmptyInputLines.Location = New System.Drawing.Point(9, 42)
        Me.chkExcludeEmptyInputLines.Name = "chkExcludeEmptyInputLines"
        Me.chkExcludeEmptyInputLines.Size = New System.Drawing.Size(124, 17)
        Me.chkExcludeEmptyInputLines.TabIndex = 3
        Me.chkExcludeEmptyInputLines.Text = "Exclude Empty Lines"
        Me.chkExcludeEmptyInputLines.UseVisualStyleBackColor = True
        '
        'chkTrim
        '
        Me.chkTrim.AutoSize = True
        Me.chkTrim.Location = New System.Drawing.Point(9, 19)
        Me.chkTrim.Name = "chkTrim"
        Me.chkTrim.Size = New System.Drawing.Size(74, 17)
        Me.chkTrim.TabIndex = 2
        Me.chkTrim.Text = "Trim Lines"
        Me.chkTrim.UseVisualStyleBackColor = True
        '
        'grpRegExVariables
        '
        Me.grpRegExVariables.Controls.Add(Me.cmdAddVariable)
        Me.grpRegExVariables.Controls.Add(Me.Label1)
        Me.grpRegExVariables.Controls.Add(Me.inpRegEx)
        Me.grpRegExVariables.Location = New System.Drawing.Point(6, 11)
        Me.grpRegExVariables.Name = "grpRegExVariables"
        Me.grpRegExVariables.Size = New System.Drawing.Size(1121, 85)
        Me.grpRegExVariables.TabIndex = 11
        Me.grpRegExVariables.TabStop = False
        Me.grpRegExVariables.Text = "RegEx Variable Definitions"
        '
        'cmdAddVariable
        '
        Me.cmdAddVariable.Location = New System.Drawing.Point(1051, 21)
        Me.cmdAddVariable.Name = "cmdAddVariable"
        Me.cmdAddVariable.Size = New System.Drawing.Size(60, 51)
        Me.cmdAddVariable.TabIndex = 1
        Me.cmdAddVariable.Text = "Insert Variable"
        Me.cmdAddVariable.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 11
        '
        'inpRegEx
        '
        Me.inpRegEx.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpRegEx.Location = New System.Drawing.Point(6, 21)
        Me.inpRegEx.Multiline = True
        Me.inpRegEx.Name = "inpRegEx"
        Me.inpRegEx.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.inpRegEx.Size = New System.Drawing.Size(1039, 51)
        Me.inpRegEx.TabIndex = 0
        '
        'lstResults
        '
        Me.lstResults.Location = New System.Drawing.Point(6, 265)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.Size = New System.Drawing.Size(1122, 405)
        Me.lstResults.TabIndex = 14
        Me.lstResults.UseCompatibleStateImageBehavior = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.ResultsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1162, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadProject, Me.mnuSaveProject, Me.ToolStripSeparator1, Me.mnuExitApplication})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem1.Text = "&File"
        '
        'mnuLoadProject
        '
        Me.mnuLoadProject.Name = "mnuLoadProject"
        Me.mnuLoadProject.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuLoadProject.Size = New System.Drawing.Size(180, 22)
        Me.mnuLoadProject.Text = "Load Project"
        '
        'mnuSaveProject
        '
        Me.mnuSaveProject.Name = "mnuSaveProject"
        Me.mnuSaveProject.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSaveProject.Size = New System.Drawing.Size(180, 22)
        Me.mnuSaveProject.Text = "Save Project"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'mnuExitApplication
        '
        Me.mnuExitApplication.Name = "mnuExitApplication"
        Me.mnuExitApplication.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.mnuExitApplication.Size = New System.Drawing.Size(180, 22)
        Me.mnuExitApplication.Text = "&Exit"
        '
        'ResultsToolStripMenuItem
        '
        Me.ResultsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFind, Me.mnuFindNext})
        Me.ResultsToolStripMenuItem.Name = "ResultsToolStripMenuItem"
        Me.ResultsToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.ResultsToolStripMenuItem.Text = "&Results"
        '
        'mnuFind
        '
        Me.mnuFind.Name = "mnuFind"
        Me.mnuFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuFind.Size = New System.Drawing.Size(171, 22)
        Me.mnuFind.Text = "&Find In List"
        '
        'mnuFindNext
        '
        Me.mnuFindNext.Name = "mnuFindNext"
        Me.mnuFindNext.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuFindNext.Size = New System.Drawing.Size(171, 22)
        Me.mnuFindNext.Text = "Find &Next"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuExit.Text = "&Exit"
        '
        'DlgOpen
        '
        Me.DlgOpen.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 704)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1162, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(131, 17)
        Me.ToolStripStatusLabel1.Text = "RegEx Extractor Beta 1.0"
        '
        'mnuChangeCase
        '
        Me.mnuChangeCase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllLowerCaseToolStripMenuItem, Me.AllUpperCaseToolStripMenuItem})
        Me.mnuChangeCase.Name = "mnuChangeCase"
        Me.mnuChangeCase.Size = New System.Drawing.Size(152, 48)
        '
        'AllLowerCaseToolStripMenuItem
        '
        Me.AllLowerCaseToolStripMenuItem.Name = "AllLowerCaseToolStripMenuItem"
        Me.AllLowerCaseToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.AllLowerCaseToolStripMenuItem.Text = "All &Lower Case"
        '
        'AllUpperCaseToolStripMenuItem
        '
        Me.AllUpperCaseToolStripMenuItem.Name = "AllUpperCaseToolStripMenuItem"
        Me.AllUpperCaseToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.AllUpperCaseToolStripMenuItem.Text = "All &Upper Case"
        '
        'mnuOutputOptions
        '
        Me.mnuOutputOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowCorrespondingSourceLine, Me.mnuLaunchStringBuilder})
        Me.mnuOutputOptions.Name = "mnuOutputOptions"
        Me.mnuOutputOptions.Size = New System.Drawing.Size(250, 48)
        '
        'mnuShowCorrespondingSourceLine
        '
        Me.mnuShowCorrespondingSourceLine.Name = "mnuShowCorrespondingSourceLine"
        Me.mnuShowCorrespondingSourceLine.Size = New System.Drawing.Size(249, 22)
        Me.mnuShowCorrespondingSourceLine.Text = "&Show Corresponding Source Line"
        '
        'mnuLaunchStringBuilder
        '
        Me.mnuLaunchStringBuilder.Name = "mnuLaunchStringBuilder"
        Me.mnuLaunchStringBuilder.Size = New System.Drawing.Size(249, 22)
        Me.mnuLaunchStringBuilder.Text = "String Builder for selected Lines"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1162, 726)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(850, 500)
        Me.Name = "frmMain"
        Me.Text = "Reg-Ex Group Extractor"
        Me.Tabs.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.grpPreProcessingOptions.ResumeLayout(false)
        Me.grpSource.ResumeLayout(false)
        Me.TabPage2.ResumeLayout(false)
        Me.grpOutputs.ResumeLayout(false)
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.grpRegExVariables.ResumeLayout(false)
        Me.grpRegExVariables.PerformLayout
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        Me.mnuChangeCase.ResumeLayout(false)
        Me.mnuOutputOptions.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents cmdProcessAllData As System.Windows.Forms.Button
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lstResults As System.Windows.Forms.ListView
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdStringBuilder As System.Windows.Forms.Button
    Friend WithEvents inpSourceData As System.Windows.Forms.RichTextBox
    Friend WithEvents chkMatchCompleteLine As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents grpSource As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFromFile As System.Windows.Forms.Button
    Friend WithEvents cmdFromClipBoard As System.Windows.Forms.Button
    Friend WithEvents grpOutputs As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGenerateCode As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkExcludeEmptyLines As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrimDataFields As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTrim As System.Windows.Forms.CheckBox
    Friend WithEvents chkIgnoreCase As System.Windows.Forms.CheckBox
    Friend WithEvents grpRegExVariables As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAddVariable As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents inpRegEx As System.Windows.Forms.TextBox
    Friend WithEvents chkExcludeEmptyInputLines As System.Windows.Forms.CheckBox
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExitApplication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSaveProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIncludeUnnamedGroups As CheckBox
    Friend WithEvents grpPreProcessingOptions As GroupBox
    Friend WithEvents cmdDelEmptyLines As Button
    Friend WithEvents cmdChangeCase As Button
    Friend WithEvents cmdTrimInputs As Button
    Friend WithEvents mnuChangeCase As ContextMenuStrip
    Friend WithEvents AllLowerCaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllUpperCaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuOutputOptions As ContextMenuStrip
    Friend WithEvents mnuShowCorrespondingSourceLine As ToolStripMenuItem
    Friend WithEvents mnuLaunchStringBuilder As ToolStripMenuItem
    Friend WithEvents mnuCopyListClipboard As Button
    Friend WithEvents ResultsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuFind As ToolStripMenuItem
    Friend WithEvents mnuFindNext As ToolStripMenuItem
End Class
