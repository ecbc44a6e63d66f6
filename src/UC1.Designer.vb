<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.frmFilteringRules = New System.Windows.Forms.GroupBox
        Me.txtSaveByAccountName = New System.Windows.Forms.TextBox
        Me.frmOptions = New System.Windows.Forms.GroupBox
        Me.chkOneOffsWanted = New System.Windows.Forms.CheckBox
        Me.chkBlindCopy = New System.Windows.Forms.CheckBox
        Me.chkSaveByAccountName = New System.Windows.Forms.CheckBox
        Me.chkSaveBySentOnBehalfOf = New System.Windows.Forms.CheckBox
        Me.txtSaveBySentOnBehalfOf = New System.Windows.Forms.TextBox
        Me.chkSaveByFrom = New System.Windows.Forms.CheckBox
        Me.txtSaveByFrom = New System.Windows.Forms.TextBox
        Me.txtSaveByTo = New System.Windows.Forms.TextBox
        Me.chkSaveByTo = New System.Windows.Forms.CheckBox
        Me.txtSaveByName = New System.Windows.Forms.TextBox
        Me.chkSaveByName = New System.Windows.Forms.CheckBox
        Me.chkSaveBySubject = New System.Windows.Forms.CheckBox
        Me.txtSaveBySubject = New System.Windows.Forms.TextBox
        Me.optFilteringRuleOnlyThose = New System.Windows.Forms.RadioButton
        Me.optFilteringRuleAll = New System.Windows.Forms.RadioButton
        Me.frmTo = New System.Windows.Forms.GroupBox
        Me.cmdSelectAddress = New C1.Win.C1Input.C1Button
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.frmFilteringRules.SuspendLayout()
        Me.frmOptions.SuspendLayout()
        Me.frmTo.SuspendLayout()
        CType(Me.cmdSelectAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmFilteringRules
        '
        Me.frmFilteringRules.AutoSize = True
        Me.frmFilteringRules.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByAccountName)
        Me.frmFilteringRules.Controls.Add(Me.frmOptions)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByAccountName)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveBySentOnBehalfOf)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveBySentOnBehalfOf)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByFrom)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByFrom)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByTo)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByTo)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByName)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByName)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveBySubject)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveBySubject)
        Me.frmFilteringRules.Controls.Add(Me.optFilteringRuleOnlyThose)
        Me.frmFilteringRules.Controls.Add(Me.optFilteringRuleAll)
        Me.frmFilteringRules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmFilteringRules.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmFilteringRules.Location = New System.Drawing.Point(7, 48)
        Me.frmFilteringRules.Name = "frmFilteringRules"
        Me.frmFilteringRules.Padding = New System.Windows.Forms.Padding(0)
        Me.frmFilteringRules.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmFilteringRules.Size = New System.Drawing.Size(454, 348)
        Me.frmFilteringRules.TabIndex = 14
        Me.frmFilteringRules.TabStop = False
        Me.frmFilteringRules.Text = "Filtering Rules"
        '
        'txtSaveByAccountName
        '
        Me.txtSaveByAccountName.AcceptsReturn = True
        Me.txtSaveByAccountName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveByAccountName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSaveByAccountName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveByAccountName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaveByAccountName.Location = New System.Drawing.Point(29, 151)
        Me.txtSaveByAccountName.MaxLength = 0
        Me.txtSaveByAccountName.Name = "txtSaveByAccountName"
        Me.txtSaveByAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSaveByAccountName.Size = New System.Drawing.Size(412, 20)
        Me.txtSaveByAccountName.TabIndex = 19
        '
        'frmOptions
        '
        Me.frmOptions.AutoSize = True
        Me.frmOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.frmOptions.Controls.Add(Me.chkOneOffsWanted)
        Me.frmOptions.Controls.Add(Me.chkBlindCopy)
        Me.frmOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmOptions.Location = New System.Drawing.Point(3, 259)
        Me.frmOptions.Name = "frmOptions"
        Me.frmOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.frmOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmOptions.Size = New System.Drawing.Size(443, 73)
        Me.frmOptions.TabIndex = 15
        Me.frmOptions.TabStop = False
        Me.frmOptions.Text = "Options"
        '
        'chkOneOffsWanted
        '
        Me.chkOneOffsWanted.AutoSize = True
        Me.chkOneOffsWanted.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkOneOffsWanted.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOneOffsWanted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOneOffsWanted.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOneOffsWanted.Location = New System.Drawing.Point(23, 38)
        Me.chkOneOffsWanted.Name = "chkOneOffsWanted"
        Me.chkOneOffsWanted.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOneOffsWanted.Size = New System.Drawing.Size(230, 17)
        Me.chkOneOffsWanted.TabIndex = 21
        Me.chkOneOffsWanted.Text = "On/Off button affects current message only"
        Me.chkOneOffsWanted.UseVisualStyleBackColor = False
        '
        'chkBlindCopy
        '
        Me.chkBlindCopy.AutoSize = True
        Me.chkBlindCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkBlindCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBlindCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlindCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBlindCopy.Location = New System.Drawing.Point(24, 15)
        Me.chkBlindCopy.Name = "chkBlindCopy"
        Me.chkBlindCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBlindCopy.Size = New System.Drawing.Size(185, 17)
        Me.chkBlindCopy.TabIndex = 20
        Me.chkBlindCopy.Text = "Send as Blind Carbon Copy (BCC)"
        Me.chkBlindCopy.UseVisualStyleBackColor = False
        '
        'chkSaveByAccountName
        '
        Me.chkSaveByAccountName.AutoSize = True
        Me.chkSaveByAccountName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSaveByAccountName.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSaveByAccountName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveByAccountName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveByAccountName.Location = New System.Drawing.Point(13, 132)
        Me.chkSaveByAccountName.Name = "chkSaveByAccountName"
        Me.chkSaveByAccountName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSaveByAccountName.Size = New System.Drawing.Size(153, 17)
        Me.chkSaveByAccountName.TabIndex = 18
        Me.chkSaveByAccountName.Text = "If Account Name Contains:"
        Me.chkSaveByAccountName.UseVisualStyleBackColor = False
        '
        'chkSaveBySentOnBehalfOf
        '
        Me.chkSaveBySentOnBehalfOf.AutoSize = True
        Me.chkSaveBySentOnBehalfOf.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSaveBySentOnBehalfOf.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSaveBySentOnBehalfOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveBySentOnBehalfOf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveBySentOnBehalfOf.Location = New System.Drawing.Point(13, 215)
        Me.chkSaveBySentOnBehalfOf.Name = "chkSaveBySentOnBehalfOf"
        Me.chkSaveBySentOnBehalfOf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSaveBySentOnBehalfOf.Size = New System.Drawing.Size(168, 17)
        Me.chkSaveBySentOnBehalfOf.TabIndex = 23
        Me.chkSaveBySentOnBehalfOf.Text = "If Sent On Behalf Of Contains:"
        Me.chkSaveBySentOnBehalfOf.UseVisualStyleBackColor = False
        '
        'txtSaveBySentOnBehalfOf
        '
        Me.txtSaveBySentOnBehalfOf.AcceptsReturn = True
        Me.txtSaveBySentOnBehalfOf.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveBySentOnBehalfOf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSaveBySentOnBehalfOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveBySentOnBehalfOf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaveBySentOnBehalfOf.Location = New System.Drawing.Point(29, 235)
        Me.txtSaveBySentOnBehalfOf.MaxLength = 0
        Me.txtSaveBySentOnBehalfOf.Name = "txtSaveBySentOnBehalfOf"
        Me.txtSaveBySentOnBehalfOf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSaveBySentOnBehalfOf.Size = New System.Drawing.Size(412, 20)
        Me.txtSaveBySentOnBehalfOf.TabIndex = 25
        '
        'chkSaveByFrom
        '
        Me.chkSaveByFrom.AutoSize = True
        Me.chkSaveByFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSaveByFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSaveByFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveByFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveByFrom.Location = New System.Drawing.Point(13, 173)
        Me.chkSaveByFrom.Name = "chkSaveByFrom"
        Me.chkSaveByFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSaveByFrom.Size = New System.Drawing.Size(105, 17)
        Me.chkSaveByFrom.TabIndex = 20
        Me.chkSaveByFrom.Text = "If From Contains:"
        Me.chkSaveByFrom.UseVisualStyleBackColor = False
        '
        'txtSaveByFrom
        '
        Me.txtSaveByFrom.AcceptsReturn = True
        Me.txtSaveByFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveByFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSaveByFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveByFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaveByFrom.Location = New System.Drawing.Point(29, 192)
        Me.txtSaveByFrom.MaxLength = 0
        Me.txtSaveByFrom.Name = "txtSaveByFrom"
        Me.txtSaveByFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSaveByFrom.Size = New System.Drawing.Size(412, 20)
        Me.txtSaveByFrom.TabIndex = 21
        '
        'txtSaveByTo
        '
        Me.txtSaveByTo.AcceptsReturn = True
        Me.txtSaveByTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveByTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSaveByTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveByTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaveByTo.Location = New System.Drawing.Point(29, 67)
        Me.txtSaveByTo.MaxLength = 0
        Me.txtSaveByTo.Name = "txtSaveByTo"
        Me.txtSaveByTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSaveByTo.Size = New System.Drawing.Size(412, 20)
        Me.txtSaveByTo.TabIndex = 15
        '
        'chkSaveByTo
        '
        Me.chkSaveByTo.AutoSize = True
        Me.chkSaveByTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSaveByTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSaveByTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveByTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveByTo.Location = New System.Drawing.Point(13, 50)
        Me.chkSaveByTo.Name = "chkSaveByTo"
        Me.chkSaveByTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSaveByTo.Size = New System.Drawing.Size(108, 17)
        Me.chkSaveByTo.TabIndex = 14
        Me.chkSaveByTo.Text = "If ""To:"" Contains:"
        Me.chkSaveByTo.UseVisualStyleBackColor = False
        '
        'txtSaveByName
        '
        Me.txtSaveByName.AcceptsReturn = True
        Me.txtSaveByName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveByName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSaveByName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveByName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaveByName.Location = New System.Drawing.Point(221, 16)
        Me.txtSaveByName.MaxLength = 0
        Me.txtSaveByName.Name = "txtSaveByName"
        Me.txtSaveByName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSaveByName.Size = New System.Drawing.Size(230, 20)
        Me.txtSaveByName.TabIndex = 24
        Me.txtSaveByName.Visible = False
        '
        'chkSaveByName
        '
        Me.chkSaveByName.BackColor = System.Drawing.SystemColors.Control
        Me.chkSaveByName.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSaveByName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveByName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveByName.Location = New System.Drawing.Point(50, 20)
        Me.chkSaveByName.Name = "chkSaveByName"
        Me.chkSaveByName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSaveByName.Size = New System.Drawing.Size(161, 13)
        Me.chkSaveByName.TabIndex = 22
        Me.chkSaveByName.Text = "If Attachment Name Contains:"
        Me.chkSaveByName.UseVisualStyleBackColor = False
        Me.chkSaveByName.Visible = False
        '
        'chkSaveBySubject
        '
        Me.chkSaveBySubject.AutoSize = True
        Me.chkSaveBySubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSaveBySubject.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSaveBySubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveBySubject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveBySubject.Location = New System.Drawing.Point(13, 89)
        Me.chkSaveBySubject.Name = "chkSaveBySubject"
        Me.chkSaveBySubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSaveBySubject.Size = New System.Drawing.Size(118, 17)
        Me.chkSaveBySubject.TabIndex = 16
        Me.chkSaveBySubject.Text = "If Subject Contains:"
        Me.chkSaveBySubject.UseVisualStyleBackColor = False
        '
        'txtSaveBySubject
        '
        Me.txtSaveBySubject.AcceptsReturn = True
        Me.txtSaveBySubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveBySubject.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSaveBySubject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaveBySubject.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSaveBySubject.Location = New System.Drawing.Point(29, 110)
        Me.txtSaveBySubject.MaxLength = 0
        Me.txtSaveBySubject.Name = "txtSaveBySubject"
        Me.txtSaveBySubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSaveBySubject.Size = New System.Drawing.Size(412, 20)
        Me.txtSaveBySubject.TabIndex = 17
        '
        'optFilteringRuleOnlyThose
        '
        Me.optFilteringRuleOnlyThose.AutoSize = True
        Me.optFilteringRuleOnlyThose.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.optFilteringRuleOnlyThose.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFilteringRuleOnlyThose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFilteringRuleOnlyThose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFilteringRuleOnlyThose.Location = New System.Drawing.Point(10, 28)
        Me.optFilteringRuleOnlyThose.Name = "optFilteringRuleOnlyThose"
        Me.optFilteringRuleOnlyThose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFilteringRuleOnlyThose.Size = New System.Drawing.Size(203, 17)
        Me.optFilteringRuleOnlyThose.TabIndex = 13
        Me.optFilteringRuleOnlyThose.TabStop = True
        Me.optFilteringRuleOnlyThose.Text = "Carbon Copy only those which match:"
        Me.optFilteringRuleOnlyThose.UseVisualStyleBackColor = False
        '
        'optFilteringRuleAll
        '
        Me.optFilteringRuleAll.AutoSize = True
        Me.optFilteringRuleAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.optFilteringRuleAll.Checked = True
        Me.optFilteringRuleAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.optFilteringRuleAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFilteringRuleAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFilteringRuleAll.Location = New System.Drawing.Point(10, 11)
        Me.optFilteringRuleAll.Name = "optFilteringRuleAll"
        Me.optFilteringRuleAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optFilteringRuleAll.Size = New System.Drawing.Size(133, 17)
        Me.optFilteringRuleAll.TabIndex = 12
        Me.optFilteringRuleAll.TabStop = True
        Me.optFilteringRuleAll.Text = "Carbon Copy All Emails"
        Me.optFilteringRuleAll.UseVisualStyleBackColor = False
        '
        'frmTo
        '
        Me.frmTo.AutoSize = True
        Me.frmTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.frmTo.Controls.Add(Me.cmdSelectAddress)
        Me.frmTo.Controls.Add(Me.txtTo)
        Me.frmTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmTo.Location = New System.Drawing.Point(7, 2)
        Me.frmTo.Name = "frmTo"
        Me.frmTo.Padding = New System.Windows.Forms.Padding(0)
        Me.frmTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmTo.Size = New System.Drawing.Size(451, 56)
        Me.frmTo.TabIndex = 13
        Me.frmTo.TabStop = False
        Me.frmTo.Text = "Send Carbon Copy to"
        '
        'cmdSelectAddress
        '
        Me.cmdSelectAddress.AutoSize = True
        Me.cmdSelectAddress.Location = New System.Drawing.Point(11, 17)
        Me.cmdSelectAddress.Name = "cmdSelectAddress"
        Me.cmdSelectAddress.Size = New System.Drawing.Size(99, 23)
        Me.cmdSelectAddress.TabIndex = 3
        Me.cmdSelectAddress.Text = "To..."
        Me.cmdSelectAddress.UseVisualStyleBackColor = True
        Me.cmdSelectAddress.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtTo
        '
        Me.txtTo.AcceptsReturn = True
        Me.txtTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo.Location = New System.Drawing.Point(117, 18)
        Me.txtTo.MaxLength = 0
        Me.txtTo.Name = "txtTo"
        Me.txtTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo.Size = New System.Drawing.Size(331, 20)
        Me.txtTo.TabIndex = 4
        '
        'UC1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Controls.Add(Me.frmFilteringRules)
        Me.Controls.Add(Me.frmTo)
        Me.Name = "UC1"
        Me.Size = New System.Drawing.Size(500, 402)
        Me.frmFilteringRules.ResumeLayout(False)
        Me.frmFilteringRules.PerformLayout()
        Me.frmOptions.ResumeLayout(False)
        Me.frmOptions.PerformLayout()
        Me.frmTo.ResumeLayout(False)
        Me.frmTo.PerformLayout()
        CType(Me.cmdSelectAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents frmFilteringRules As System.Windows.Forms.GroupBox
    Friend WithEvents txtSaveByAccountName As System.Windows.Forms.TextBox
    Friend WithEvents chkSaveByAccountName As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveBySentOnBehalfOf As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaveBySentOnBehalfOf As System.Windows.Forms.TextBox
    Friend WithEvents chkSaveByFrom As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaveByFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveByTo As System.Windows.Forms.TextBox
    Friend WithEvents chkSaveByTo As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaveByName As System.Windows.Forms.TextBox
    Friend WithEvents chkSaveByName As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveBySubject As System.Windows.Forms.CheckBox
    Friend WithEvents txtSaveBySubject As System.Windows.Forms.TextBox
    Friend WithEvents optFilteringRuleOnlyThose As System.Windows.Forms.RadioButton
    Friend WithEvents optFilteringRuleAll As System.Windows.Forms.RadioButton
    Friend WithEvents frmOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkBlindCopy As System.Windows.Forms.CheckBox
    Friend WithEvents frmTo As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSelectAddress As C1.Win.C1Input.C1Button
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents chkOneOffsWanted As System.Windows.Forms.CheckBox

End Class
