<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStringBuilder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStringBuilder))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCopy = New System.Windows.Forms.Button()
        Me.chkExcludeMissing = New System.Windows.Forms.CheckBox()
        Me.chkNoNewLines = New System.Windows.Forms.CheckBox()
        Me.mnuVarNames = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdFields = New System.Windows.Forms.Button()
        Me.inpTemplateString = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Output String:"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(127, 19)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(110, 32)
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "&Save As File"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(11, 19)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(110, 32)
        Me.cmdCopy.TabIndex = 4
        Me.cmdCopy.Text = "&Copy To Clipboard"
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'chkExcludeMissing
        '
        Me.chkExcludeMissing.AutoSize = True
        Me.chkExcludeMissing.Location = New System.Drawing.Point(14, 107)
        Me.chkExcludeMissing.Name = "chkExcludeMissing"
        Me.chkExcludeMissing.Size = New System.Drawing.Size(121, 17)
        Me.chkExcludeMissing.TabIndex = 3
        Me.chkExcludeMissing.Text = "Exclude invalid lines"
        Me.chkExcludeMissing.UseVisualStyleBackColor = True
        '
        'chkNoNewLines
        '
        Me.chkNoNewLines.AutoSize = True
        Me.chkNoNewLines.Location = New System.Drawing.Point(14, 84)
        Me.chkNoNewLines.Name = "chkNoNewLines"
        Me.chkNoNewLines.Size = New System.Drawing.Size(113, 17)
        Me.chkNoNewLines.TabIndex = 2
        Me.chkNoNewLines.Text = "Single Line Output"
        Me.chkNoNewLines.UseVisualStyleBackColor = True
        '
        'mnuVarNames
        '
        Me.mnuVarNames.Name = "mnuVarNames"
        Me.mnuVarNames.Size = New System.Drawing.Size(61, 4)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdFields)
        Me.GroupBox1.Controls.Add(Me.inpTemplateString)
        Me.GroupBox1.Controls.Add(Me.chkNoNewLines)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkExcludeMissing)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(857, 134)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'cmdFields
        '
        Me.cmdFields.Location = New System.Drawing.Point(763, 31)
        Me.cmdFields.Name = "cmdFields"
        Me.cmdFields.Size = New System.Drawing.Size(88, 27)
        Me.cmdFields.TabIndex = 1
        Me.cmdFields.Text = "Insert Field"
        Me.cmdFields.UseVisualStyleBackColor = True
        '
        'inpTemplateString
        '
        Me.inpTemplateString.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inpTemplateString.Location = New System.Drawing.Point(14, 32)
        Me.inpTemplateString.Name = "inpTemplateString"
        Me.inpTemplateString.Size = New System.Drawing.Size(727, 26)
        Me.inpTemplateString.TabIndex = 0
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(754, 233)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(110, 32)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(637, 233)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(110, 32)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Controls.Add(Me.cmdCopy)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(858, 65)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Actions"
        '
        'frmStringBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 271)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStringBuilder"
        Me.Text = "Advanced String Builder"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCopy As System.Windows.Forms.Button
    Friend WithEvents chkExcludeMissing As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoNewLines As System.Windows.Forms.CheckBox
    Friend WithEvents mnuVarNames As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFields As System.Windows.Forms.Button
    Friend WithEvents inpTemplateString As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
