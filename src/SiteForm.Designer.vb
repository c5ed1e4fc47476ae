<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SiteForm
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
        Me.cmdOK = New System.Windows.Forms.Button
        Me.lblCustom1 = New System.Windows.Forms.Label
        Me.lblCustom2 = New System.Windows.Forms.Label
        Me.lblCustom3 = New System.Windows.Forms.Label
        Me.lblCustom4 = New System.Windows.Forms.Label
        Me.lblCustom5 = New System.Windows.Forms.Label
        Me.lblCustom6 = New System.Windows.Forms.Label
        Me.lblCustom7 = New System.Windows.Forms.Label
        Me.lblCustom8 = New System.Windows.Forms.Label
        Me.lblCustom9 = New System.Windows.Forms.Label
        Me.lblCustom10 = New System.Windows.Forms.Label
        Me.lblCustom11 = New System.Windows.Forms.Label
        Me.lblCustom12 = New System.Windows.Forms.Label
        Me.lblCustom13 = New System.Windows.Forms.Label
        Me.lblCustom14 = New System.Windows.Forms.Label
        Me.lblCustom15 = New System.Windows.Forms.Label
        Me.lblCustom16 = New System.Windows.Forms.Label
        Me.lblCustom17 = New System.Windows.Forms.Label
        Me.lblCustom18 = New System.Windows.Forms.Label
        Me.chkCustom1 = New System.Windows.Forms.CheckBox
        Me.chkCustom2 = New System.Windows.Forms.CheckBox
        Me.chkCustom3 = New System.Windows.Forms.CheckBox
        Me.chkCustom4 = New System.Windows.Forms.CheckBox
        Me.chkCustom5 = New System.Windows.Forms.CheckBox
        Me.chkCustom6 = New System.Windows.Forms.CheckBox
        Me.chkCustom7 = New System.Windows.Forms.CheckBox
        Me.chkCustom8 = New System.Windows.Forms.CheckBox
        Me.chkCustom9 = New System.Windows.Forms.CheckBox
        Me.chkCustom10 = New System.Windows.Forms.CheckBox
        Me.chkCustom11 = New System.Windows.Forms.CheckBox
        Me.chkCustom12 = New System.Windows.Forms.CheckBox
        Me.chkCustom13 = New System.Windows.Forms.CheckBox
        Me.chkCustom14 = New System.Windows.Forms.CheckBox
        Me.chkCustom15 = New System.Windows.Forms.CheckBox
        Me.chkCustom16 = New System.Windows.Forms.CheckBox
        Me.chkCustom17 = New System.Windows.Forms.CheckBox
        Me.chkCustom18 = New System.Windows.Forms.CheckBox
        Me.txtCustom1 = New System.Windows.Forms.TextBox
        Me.txtCustom2 = New System.Windows.Forms.TextBox
        Me.txtCustom3 = New System.Windows.Forms.TextBox
        Me.txtCustom4 = New System.Windows.Forms.TextBox
        Me.txtCustom5 = New System.Windows.Forms.TextBox
        Me.txtCustom6 = New System.Windows.Forms.TextBox
        Me.txtCustom7 = New System.Windows.Forms.TextBox
        Me.txtCustom8 = New System.Windows.Forms.TextBox
        Me.txtCustom9 = New System.Windows.Forms.TextBox
        Me.txtCustom10 = New System.Windows.Forms.TextBox
        Me.txtCustom11 = New System.Windows.Forms.TextBox
        Me.txtCustom12 = New System.Windows.Forms.TextBox
        Me.txtCustom13 = New System.Windows.Forms.TextBox
        Me.txtCustom14 = New System.Windows.Forms.TextBox
        Me.txtCustom15 = New System.Windows.Forms.TextBox
        Me.txtCustom16 = New System.Windows.Forms.TextBox
        Me.txtCustom17 = New System.Windows.Forms.TextBox
        Me.txtCustom18 = New System.Windows.Forms.TextBox
        Me.cmbCustom1 = New System.Windows.Forms.ComboBox
        Me.cmbCustom2 = New System.Windows.Forms.ComboBox
        Me.cmbCustom3 = New System.Windows.Forms.ComboBox
        Me.cmbCustom4 = New System.Windows.Forms.ComboBox
        Me.cmbCustom5 = New System.Windows.Forms.ComboBox
        Me.cmbCustom6 = New System.Windows.Forms.ComboBox
        Me.cmbCustom7 = New System.Windows.Forms.ComboBox
        Me.cmbCustom8 = New System.Windows.Forms.ComboBox
        Me.cmbCustom9 = New System.Windows.Forms.ComboBox
        Me.cmbCustom10 = New System.Windows.Forms.ComboBox
        Me.cmbCustom11 = New System.Windows.Forms.ComboBox
        Me.cmbCustom12 = New System.Windows.Forms.ComboBox
        Me.cmbCustom13 = New System.Windows.Forms.ComboBox
        Me.cmbCustom14 = New System.Windows.Forms.ComboBox
        Me.cmbCustom15 = New System.Windows.Forms.ComboBox
        Me.cmbCustom16 = New System.Windows.Forms.ComboBox
        Me.cmbCustom17 = New System.Windows.Forms.ComboBox
        Me.cmbCustom18 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(234, 458)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(64, 23)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblCustom1
        '
        Me.lblCustom1.Location = New System.Drawing.Point(12, 18)
        Me.lblCustom1.Name = "lblCustom1"
        Me.lblCustom1.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom1.TabIndex = 1
        Me.lblCustom1.Visible = False
        '
        'lblCustom2
        '
        Me.lblCustom2.Location = New System.Drawing.Point(12, 42)
        Me.lblCustom2.Name = "lblCustom2"
        Me.lblCustom2.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom2.TabIndex = 2
        Me.lblCustom2.Visible = False
        '
        'lblCustom3
        '
        Me.lblCustom3.Location = New System.Drawing.Point(12, 66)
        Me.lblCustom3.Name = "lblCustom3"
        Me.lblCustom3.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom3.TabIndex = 3
        Me.lblCustom3.Visible = False
        '
        'lblCustom4
        '
        Me.lblCustom4.Location = New System.Drawing.Point(12, 90)
        Me.lblCustom4.Name = "lblCustom4"
        Me.lblCustom4.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom4.TabIndex = 4
        Me.lblCustom4.Visible = False
        '
        'lblCustom5
        '
        Me.lblCustom5.Location = New System.Drawing.Point(12, 114)
        Me.lblCustom5.Name = "lblCustom5"
        Me.lblCustom5.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom5.TabIndex = 5
        Me.lblCustom5.Visible = False
        '
        'lblCustom6
        '
        Me.lblCustom6.Location = New System.Drawing.Point(12, 138)
        Me.lblCustom6.Name = "lblCustom6"
        Me.lblCustom6.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom6.TabIndex = 6
        Me.lblCustom6.Visible = False
        '
        'lblCustom7
        '
        Me.lblCustom7.Location = New System.Drawing.Point(12, 162)
        Me.lblCustom7.Name = "lblCustom7"
        Me.lblCustom7.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom7.TabIndex = 7
        Me.lblCustom7.Visible = False
        '
        'lblCustom8
        '
        Me.lblCustom8.Location = New System.Drawing.Point(12, 186)
        Me.lblCustom8.Name = "lblCustom8"
        Me.lblCustom8.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom8.TabIndex = 8
        Me.lblCustom8.Visible = False
        '
        'lblCustom9
        '
        Me.lblCustom9.Location = New System.Drawing.Point(12, 210)
        Me.lblCustom9.Name = "lblCustom9"
        Me.lblCustom9.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom9.TabIndex = 9
        Me.lblCustom9.Visible = False
        '
        'lblCustom10
        '
        Me.lblCustom10.Location = New System.Drawing.Point(12, 234)
        Me.lblCustom10.Name = "lblCustom10"
        Me.lblCustom10.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom10.TabIndex = 10
        Me.lblCustom10.Visible = False
        '
        'lblCustom11
        '
        Me.lblCustom11.Location = New System.Drawing.Point(12, 258)
        Me.lblCustom11.Name = "lblCustom11"
        Me.lblCustom11.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom11.TabIndex = 11
        Me.lblCustom11.Visible = False
        '
        'lblCustom12
        '
        Me.lblCustom12.Location = New System.Drawing.Point(12, 282)
        Me.lblCustom12.Name = "lblCustom12"
        Me.lblCustom12.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom12.TabIndex = 12
        Me.lblCustom12.Visible = False
        '
        'lblCustom13
        '
        Me.lblCustom13.Location = New System.Drawing.Point(12, 306)
        Me.lblCustom13.Name = "lblCustom13"
        Me.lblCustom13.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom13.TabIndex = 13
        Me.lblCustom13.Visible = False
        '
        'lblCustom14
        '
        Me.lblCustom14.Location = New System.Drawing.Point(12, 330)
        Me.lblCustom14.Name = "lblCustom14"
        Me.lblCustom14.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom14.TabIndex = 14
        Me.lblCustom14.Visible = False
        '
        'lblCustom15
        '
        Me.lblCustom15.Location = New System.Drawing.Point(12, 354)
        Me.lblCustom15.Name = "lblCustom15"
        Me.lblCustom15.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom15.TabIndex = 15
        Me.lblCustom15.Visible = False
        '
        'lblCustom16
        '
        Me.lblCustom16.Location = New System.Drawing.Point(12, 378)
        Me.lblCustom16.Name = "lblCustom16"
        Me.lblCustom16.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom16.TabIndex = 16
        Me.lblCustom16.Visible = False
        '
        'lblCustom17
        '
        Me.lblCustom17.Location = New System.Drawing.Point(12, 402)
        Me.lblCustom17.Name = "lblCustom17"
        Me.lblCustom17.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom17.TabIndex = 17
        Me.lblCustom17.Visible = False
        '
        'lblCustom18
        '
        Me.lblCustom18.Location = New System.Drawing.Point(12, 426)
        Me.lblCustom18.Name = "lblCustom18"
        Me.lblCustom18.Size = New System.Drawing.Size(248, 13)
        Me.lblCustom18.TabIndex = 18
        Me.lblCustom18.Visible = False
        '
        'chkCustom1
        '
        Me.chkCustom1.Location = New System.Drawing.Point(264, 16)
        Me.chkCustom1.Name = "chkCustom1"
        Me.chkCustom1.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom1.TabIndex = 19
        Me.chkCustom1.UseVisualStyleBackColor = True
        Me.chkCustom1.Visible = False
        '
        'chkCustom2
        '
        Me.chkCustom2.Location = New System.Drawing.Point(264, 40)
        Me.chkCustom2.Name = "chkCustom2"
        Me.chkCustom2.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom2.TabIndex = 20
        Me.chkCustom2.UseVisualStyleBackColor = True
        Me.chkCustom2.Visible = False
        '
        'chkCustom3
        '
        Me.chkCustom3.Location = New System.Drawing.Point(264, 64)
        Me.chkCustom3.Name = "chkCustom3"
        Me.chkCustom3.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom3.TabIndex = 21
        Me.chkCustom3.UseVisualStyleBackColor = True
        Me.chkCustom3.Visible = False
        '
        'chkCustom4
        '
        Me.chkCustom4.Location = New System.Drawing.Point(264, 88)
        Me.chkCustom4.Name = "chkCustom4"
        Me.chkCustom4.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom4.TabIndex = 22
        Me.chkCustom4.UseVisualStyleBackColor = True
        Me.chkCustom4.Visible = False
        '
        'chkCustom5
        '
        Me.chkCustom5.Location = New System.Drawing.Point(264, 112)
        Me.chkCustom5.Name = "chkCustom5"
        Me.chkCustom5.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom5.TabIndex = 23
        Me.chkCustom5.UseVisualStyleBackColor = True
        Me.chkCustom5.Visible = False
        '
        'chkCustom6
        '
        Me.chkCustom6.Location = New System.Drawing.Point(264, 136)
        Me.chkCustom6.Name = "chkCustom6"
        Me.chkCustom6.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom6.TabIndex = 24
        Me.chkCustom6.UseVisualStyleBackColor = True
        Me.chkCustom6.Visible = False
        '
        'chkCustom7
        '
        Me.chkCustom7.Location = New System.Drawing.Point(264, 160)
        Me.chkCustom7.Name = "chkCustom7"
        Me.chkCustom7.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom7.TabIndex = 25
        Me.chkCustom7.UseVisualStyleBackColor = True
        Me.chkCustom7.Visible = False
        '
        'chkCustom8
        '
        Me.chkCustom8.Location = New System.Drawing.Point(264, 184)
        Me.chkCustom8.Name = "chkCustom8"
        Me.chkCustom8.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom8.TabIndex = 26
        Me.chkCustom8.UseVisualStyleBackColor = True
        Me.chkCustom8.Visible = False
        '
        'chkCustom9
        '
        Me.chkCustom9.Location = New System.Drawing.Point(264, 208)
        Me.chkCustom9.Name = "chkCustom9"
        Me.chkCustom9.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom9.TabIndex = 27
        Me.chkCustom9.UseVisualStyleBackColor = True
        Me.chkCustom9.Visible = False
        '
        'chkCustom10
        '
        Me.chkCustom10.Location = New System.Drawing.Point(264, 232)
        Me.chkCustom10.Name = "chkCustom10"
        Me.chkCustom10.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom10.TabIndex = 28
        Me.chkCustom10.UseVisualStyleBackColor = True
        Me.chkCustom10.Visible = False
        '
        'chkCustom11
        '
        Me.chkCustom11.Location = New System.Drawing.Point(264, 256)
        Me.chkCustom11.Name = "chkCustom11"
        Me.chkCustom11.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom11.TabIndex = 29
        Me.chkCustom11.UseVisualStyleBackColor = True
        Me.chkCustom11.Visible = False
        '
        'chkCustom12
        '
        Me.chkCustom12.Location = New System.Drawing.Point(264, 280)
        Me.chkCustom12.Name = "chkCustom12"
        Me.chkCustom12.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom12.TabIndex = 30
        Me.chkCustom12.UseVisualStyleBackColor = True
        Me.chkCustom12.Visible = False
        '
        'chkCustom13
        '
        Me.chkCustom13.Location = New System.Drawing.Point(264, 304)
        Me.chkCustom13.Name = "chkCustom13"
        Me.chkCustom13.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom13.TabIndex = 31
        Me.chkCustom13.UseVisualStyleBackColor = True
        Me.chkCustom13.Visible = False
        '
        'chkCustom14
        '
        Me.chkCustom14.Location = New System.Drawing.Point(264, 328)
        Me.chkCustom14.Name = "chkCustom14"
        Me.chkCustom14.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom14.TabIndex = 32
        Me.chkCustom14.UseVisualStyleBackColor = True
        Me.chkCustom14.Visible = False
        '
        'chkCustom15
        '
        Me.chkCustom15.Location = New System.Drawing.Point(264, 352)
        Me.chkCustom15.Name = "chkCustom15"
        Me.chkCustom15.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom15.TabIndex = 33
        Me.chkCustom15.UseVisualStyleBackColor = True
        Me.chkCustom15.Visible = False
        '
        'chkCustom16
        '
        Me.chkCustom16.Location = New System.Drawing.Point(264, 376)
        Me.chkCustom16.Name = "chkCustom16"
        Me.chkCustom16.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom16.TabIndex = 34
        Me.chkCustom16.UseVisualStyleBackColor = True
        Me.chkCustom16.Visible = False
        '
        'chkCustom17
        '
        Me.chkCustom17.Location = New System.Drawing.Point(264, 400)
        Me.chkCustom17.Name = "chkCustom17"
        Me.chkCustom17.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom17.TabIndex = 35
        Me.chkCustom17.UseVisualStyleBackColor = True
        Me.chkCustom17.Visible = False
        '
        'chkCustom18
        '
        Me.chkCustom18.Location = New System.Drawing.Point(264, 424)
        Me.chkCustom18.Name = "chkCustom18"
        Me.chkCustom18.Size = New System.Drawing.Size(17, 17)
        Me.chkCustom18.TabIndex = 36
        Me.chkCustom18.UseVisualStyleBackColor = True
        Me.chkCustom18.Visible = False
        '
        'txtCustom1
        '
        Me.txtCustom1.Location = New System.Drawing.Point(264, 16)
        Me.txtCustom1.Name = "txtCustom1"
        Me.txtCustom1.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom1.TabIndex = 37
        Me.txtCustom1.Visible = False
        '
        'txtCustom2
        '
        Me.txtCustom2.Location = New System.Drawing.Point(264, 40)
        Me.txtCustom2.Name = "txtCustom2"
        Me.txtCustom2.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom2.TabIndex = 38
        Me.txtCustom2.Visible = False
        '
        'txtCustom3
        '
        Me.txtCustom3.Location = New System.Drawing.Point(264, 64)
        Me.txtCustom3.Name = "txtCustom3"
        Me.txtCustom3.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom3.TabIndex = 39
        Me.txtCustom3.Visible = False
        '
        'txtCustom4
        '
        Me.txtCustom4.Location = New System.Drawing.Point(264, 88)
        Me.txtCustom4.Name = "txtCustom4"
        Me.txtCustom4.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom4.TabIndex = 40
        Me.txtCustom4.Visible = False
        '
        'txtCustom5
        '
        Me.txtCustom5.Location = New System.Drawing.Point(264, 112)
        Me.txtCustom5.Name = "txtCustom5"
        Me.txtCustom5.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom5.TabIndex = 41
        Me.txtCustom5.Visible = False
        '
        'txtCustom6
        '
        Me.txtCustom6.Location = New System.Drawing.Point(264, 136)
        Me.txtCustom6.Name = "txtCustom6"
        Me.txtCustom6.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom6.TabIndex = 42
        Me.txtCustom6.Visible = False
        '
        'txtCustom7
        '
        Me.txtCustom7.Location = New System.Drawing.Point(264, 160)
        Me.txtCustom7.Name = "txtCustom7"
        Me.txtCustom7.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom7.TabIndex = 43
        Me.txtCustom7.Visible = False
        '
        'txtCustom8
        '
        Me.txtCustom8.Location = New System.Drawing.Point(264, 184)
        Me.txtCustom8.Name = "txtCustom8"
        Me.txtCustom8.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom8.TabIndex = 44
        Me.txtCustom8.Visible = False
        '
        'txtCustom9
        '
        Me.txtCustom9.Location = New System.Drawing.Point(264, 208)
        Me.txtCustom9.Name = "txtCustom9"
        Me.txtCustom9.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom9.TabIndex = 45
        Me.txtCustom9.Visible = False
        '
        'txtCustom10
        '
        Me.txtCustom10.Location = New System.Drawing.Point(264, 232)
        Me.txtCustom10.Name = "txtCustom10"
        Me.txtCustom10.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom10.TabIndex = 46
        Me.txtCustom10.Visible = False
        '
        'txtCustom11
        '
        Me.txtCustom11.Location = New System.Drawing.Point(264, 256)
        Me.txtCustom11.Name = "txtCustom11"
        Me.txtCustom11.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom11.TabIndex = 47
        Me.txtCustom11.Visible = False
        '
        'txtCustom12
        '
        Me.txtCustom12.Location = New System.Drawing.Point(264, 280)
        Me.txtCustom12.Name = "txtCustom12"
        Me.txtCustom12.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom12.TabIndex = 48
        Me.txtCustom12.Visible = False
        '
        'txtCustom13
        '
        Me.txtCustom13.Location = New System.Drawing.Point(264, 304)
        Me.txtCustom13.Name = "txtCustom13"
        Me.txtCustom13.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom13.TabIndex = 49
        Me.txtCustom13.Visible = False
        '
        'txtCustom14
        '
        Me.txtCustom14.Location = New System.Drawing.Point(264, 328)
        Me.txtCustom14.Name = "txtCustom14"
        Me.txtCustom14.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom14.TabIndex = 50
        Me.txtCustom14.Visible = False
        '
        'txtCustom15
        '
        Me.txtCustom15.Location = New System.Drawing.Point(264, 352)
        Me.txtCustom15.Name = "txtCustom15"
        Me.txtCustom15.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom15.TabIndex = 51
        Me.txtCustom15.Visible = False
        '
        'txtCustom16
        '
        Me.txtCustom16.Location = New System.Drawing.Point(264, 376)
        Me.txtCustom16.Name = "txtCustom16"
        Me.txtCustom16.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom16.TabIndex = 52
        Me.txtCustom16.Visible = False
        '
        'txtCustom17
        '
        Me.txtCustom17.Location = New System.Drawing.Point(264, 400)
        Me.txtCustom17.Name = "txtCustom17"
        Me.txtCustom17.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom17.TabIndex = 53
        Me.txtCustom17.Visible = False
        '
        'txtCustom18
        '
        Me.txtCustom18.Location = New System.Drawing.Point(264, 424)
        Me.txtCustom18.Name = "txtCustom18"
        Me.txtCustom18.Size = New System.Drawing.Size(248, 20)
        Me.txtCustom18.TabIndex = 54
        Me.txtCustom18.Visible = False
        '
        'cmbCustom1
        '
        Me.cmbCustom1.FormattingEnabled = True
        Me.cmbCustom1.Location = New System.Drawing.Point(264, 16)
        Me.cmbCustom1.Name = "cmbCustom1"
        Me.cmbCustom1.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom1.TabIndex = 55
        Me.cmbCustom1.Visible = False
        '
        'cmbCustom2
        '
        Me.cmbCustom2.FormattingEnabled = True
        Me.cmbCustom2.Location = New System.Drawing.Point(264, 40)
        Me.cmbCustom2.Name = "cmbCustom2"
        Me.cmbCustom2.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom2.TabIndex = 56
        Me.cmbCustom2.Visible = False
        '
        'cmbCustom3
        '
        Me.cmbCustom3.FormattingEnabled = True
        Me.cmbCustom3.Location = New System.Drawing.Point(264, 64)
        Me.cmbCustom3.Name = "cmbCustom3"
        Me.cmbCustom3.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom3.TabIndex = 57
        Me.cmbCustom3.Visible = False
        '
        'cmbCustom4
        '
        Me.cmbCustom4.FormattingEnabled = True
        Me.cmbCustom4.Location = New System.Drawing.Point(264, 88)
        Me.cmbCustom4.Name = "cmbCustom4"
        Me.cmbCustom4.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom4.TabIndex = 58
        Me.cmbCustom4.Visible = False
        '
        'cmbCustom5
        '
        Me.cmbCustom5.FormattingEnabled = True
        Me.cmbCustom5.Location = New System.Drawing.Point(264, 112)
        Me.cmbCustom5.Name = "cmbCustom5"
        Me.cmbCustom5.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom5.TabIndex = 59
        Me.cmbCustom5.Visible = False
        '
        'cmbCustom6
        '
        Me.cmbCustom6.FormattingEnabled = True
        Me.cmbCustom6.Location = New System.Drawing.Point(264, 136)
        Me.cmbCustom6.Name = "cmbCustom6"
        Me.cmbCustom6.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom6.TabIndex = 60
        Me.cmbCustom6.Visible = False
        '
        'cmbCustom7
        '
        Me.cmbCustom7.FormattingEnabled = True
        Me.cmbCustom7.Location = New System.Drawing.Point(264, 160)
        Me.cmbCustom7.Name = "cmbCustom7"
        Me.cmbCustom7.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom7.TabIndex = 61
        Me.cmbCustom7.Visible = False
        '
        'cmbCustom8
        '
        Me.cmbCustom8.FormattingEnabled = True
        Me.cmbCustom8.Location = New System.Drawing.Point(264, 184)
        Me.cmbCustom8.Name = "cmbCustom8"
        Me.cmbCustom8.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom8.TabIndex = 62
        Me.cmbCustom8.Visible = False
        '
        'cmbCustom9
        '
        Me.cmbCustom9.FormattingEnabled = True
        Me.cmbCustom9.Location = New System.Drawing.Point(264, 208)
        Me.cmbCustom9.Name = "cmbCustom9"
        Me.cmbCustom9.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom9.TabIndex = 63
        Me.cmbCustom9.Visible = False
        '
        'cmbCustom10
        '
        Me.cmbCustom10.FormattingEnabled = True
        Me.cmbCustom10.Location = New System.Drawing.Point(264, 232)
        Me.cmbCustom10.Name = "cmbCustom10"
        Me.cmbCustom10.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom10.TabIndex = 64
        Me.cmbCustom10.Visible = False
        '
        'cmbCustom11
        '
        Me.cmbCustom11.FormattingEnabled = True
        Me.cmbCustom11.Location = New System.Drawing.Point(264, 256)
        Me.cmbCustom11.Name = "cmbCustom11"
        Me.cmbCustom11.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom11.TabIndex = 65
        Me.cmbCustom11.Visible = False
        '
        'cmbCustom12
        '
        Me.cmbCustom12.FormattingEnabled = True
        Me.cmbCustom12.Location = New System.Drawing.Point(264, 280)
        Me.cmbCustom12.Name = "cmbCustom12"
        Me.cmbCustom12.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom12.TabIndex = 66
        Me.cmbCustom12.Visible = False
        '
        'cmbCustom13
        '
        Me.cmbCustom13.FormattingEnabled = True
        Me.cmbCustom13.Location = New System.Drawing.Point(264, 304)
        Me.cmbCustom13.Name = "cmbCustom13"
        Me.cmbCustom13.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom13.TabIndex = 67
        Me.cmbCustom13.Visible = False
        '
        'cmbCustom14
        '
        Me.cmbCustom14.FormattingEnabled = True
        Me.cmbCustom14.Location = New System.Drawing.Point(264, 328)
        Me.cmbCustom14.Name = "cmbCustom14"
        Me.cmbCustom14.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom14.TabIndex = 68
        Me.cmbCustom14.Visible = False
        '
        'cmbCustom15
        '
        Me.cmbCustom15.FormattingEnabled = True
        Me.cmbCustom15.Location = New System.Drawing.Point(264, 352)
        Me.cmbCustom15.Name = "cmbCustom15"
        Me.cmbCustom15.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom15.TabIndex = 69
        Me.cmbCustom15.Visible = False
        '
        'cmbCustom16
        '
        Me.cmbCustom16.FormattingEnabled = True
        Me.cmbCustom16.Location = New System.Drawing.Point(264, 376)
        Me.cmbCustom16.Name = "cmbCustom16"
        Me.cmbCustom16.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom16.TabIndex = 70
        Me.cmbCustom16.Visible = False
        '
        'cmbCustom17
        '
        Me.cmbCustom17.FormattingEnabled = True
        Me.cmbCustom17.Location = New System.Drawing.Point(264, 400)
        Me.cmbCustom17.Name = "cmbCustom17"
        Me.cmbCustom17.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom17.TabIndex = 71
        Me.cmbCustom17.Visible = False
        '
        'cmbCustom18
        '
        Me.cmbCustom18.FormattingEnabled = True
        Me.cmbCustom18.Location = New System.Drawing.Point(264, 424)
        Me.cmbCustom18.Name = "cmbCustom18"
        Me.cmbCustom18.Size = New System.Drawing.Size(248, 21)
        Me.cmbCustom18.TabIndex = 72
        Me.cmbCustom18.Visible = False
        '
        'SiteForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 492)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbCustom18)
        Me.Controls.Add(Me.cmbCustom17)
        Me.Controls.Add(Me.cmbCustom16)
        Me.Controls.Add(Me.cmbCustom15)
        Me.Controls.Add(Me.cmbCustom14)
        Me.Controls.Add(Me.cmbCustom13)
        Me.Controls.Add(Me.cmbCustom12)
        Me.Controls.Add(Me.cmbCustom11)
        Me.Controls.Add(Me.cmbCustom10)
        Me.Controls.Add(Me.cmbCustom9)
        Me.Controls.Add(Me.cmbCustom8)
        Me.Controls.Add(Me.cmbCustom7)
        Me.Controls.Add(Me.cmbCustom6)
        Me.Controls.Add(Me.cmbCustom5)
        Me.Controls.Add(Me.cmbCustom4)
        Me.Controls.Add(Me.cmbCustom3)
        Me.Controls.Add(Me.cmbCustom2)
        Me.Controls.Add(Me.cmbCustom1)
        Me.Controls.Add(Me.txtCustom18)
        Me.Controls.Add(Me.txtCustom17)
        Me.Controls.Add(Me.txtCustom16)
        Me.Controls.Add(Me.txtCustom15)
        Me.Controls.Add(Me.txtCustom14)
        Me.Controls.Add(Me.txtCustom13)
        Me.Controls.Add(Me.txtCustom12)
        Me.Controls.Add(Me.txtCustom11)
        Me.Controls.Add(Me.txtCustom10)
        Me.Controls.Add(Me.txtCustom9)
        Me.Controls.Add(Me.txtCustom8)
        Me.Controls.Add(Me.txtCustom7)
        Me.Controls.Add(Me.txtCustom6)
        Me.Controls.Add(Me.txtCustom5)
        Me.Controls.Add(Me.txtCustom4)
        Me.Controls.Add(Me.txtCustom3)
        Me.Controls.Add(Me.txtCustom2)
        Me.Controls.Add(Me.txtCustom1)
        Me.Controls.Add(Me.chkCustom18)
        Me.Controls.Add(Me.chkCustom17)
        Me.Controls.Add(Me.chkCustom16)
        Me.Controls.Add(Me.chkCustom15)
        Me.Controls.Add(Me.chkCustom14)
        Me.Controls.Add(Me.chkCustom13)
        Me.Controls.Add(Me.chkCustom12)
        Me.Controls.Add(Me.chkCustom11)
        Me.Controls.Add(Me.chkCustom10)
        Me.Controls.Add(Me.chkCustom9)
        Me.Controls.Add(Me.chkCustom8)
        Me.Controls.Add(Me.chkCustom7)
        Me.Controls.Add(Me.chkCustom6)
        Me.Controls.Add(Me.chkCustom5)
        Me.Controls.Add(Me.chkCustom4)
        Me.Controls.Add(Me.chkCustom3)
        Me.Controls.Add(Me.chkCustom2)
        Me.Controls.Add(Me.chkCustom1)
        Me.Controls.Add(Me.lblCustom18)
        Me.Controls.Add(Me.lblCustom17)
        Me.Controls.Add(Me.lblCustom16)
        Me.Controls.Add(Me.lblCustom15)
        Me.Controls.Add(Me.lblCustom14)
        Me.Controls.Add(Me.lblCustom13)
        Me.Controls.Add(Me.lblCustom12)
        Me.Controls.Add(Me.lblCustom11)
        Me.Controls.Add(Me.lblCustom10)
        Me.Controls.Add(Me.lblCustom9)
        Me.Controls.Add(Me.lblCustom8)
        Me.Controls.Add(Me.lblCustom7)
        Me.Controls.Add(Me.lblCustom6)
        Me.Controls.Add(Me.lblCustom5)
        Me.Controls.Add(Me.lblCustom4)
        Me.Controls.Add(Me.lblCustom3)
        Me.Controls.Add(Me.lblCustom2)
        Me.Controls.Add(Me.lblCustom1)
        Me.Controls.Add(Me.cmdOK)
        Me.Name = "SiteForm"
        Me.Text = "Site specific data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblCustom1 As System.Windows.Forms.Label
    Friend WithEvents lblCustom2 As System.Windows.Forms.Label
    Friend WithEvents lblCustom3 As System.Windows.Forms.Label
    Friend WithEvents lblCustom4 As System.Windows.Forms.Label
    Friend WithEvents lblCustom5 As System.Windows.Forms.Label
    Friend WithEvents lblCustom6 As System.Windows.Forms.Label
    Friend WithEvents lblCustom7 As System.Windows.Forms.Label
    Friend WithEvents lblCustom8 As System.Windows.Forms.Label
    Friend WithEvents lblCustom9 As System.Windows.Forms.Label
    Friend WithEvents lblCustom10 As System.Windows.Forms.Label
    Friend WithEvents lblCustom11 As System.Windows.Forms.Label
    Friend WithEvents lblCustom12 As System.Windows.Forms.Label
    Friend WithEvents lblCustom13 As System.Windows.Forms.Label
    Friend WithEvents lblCustom14 As System.Windows.Forms.Label
    Friend WithEvents lblCustom15 As System.Windows.Forms.Label
    Friend WithEvents lblCustom16 As System.Windows.Forms.Label
    Friend WithEvents lblCustom17 As System.Windows.Forms.Label
    Friend WithEvents lblCustom18 As System.Windows.Forms.Label
    Friend WithEvents chkCustom1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom11 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom12 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom13 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom14 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom15 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom17 As System.Windows.Forms.CheckBox
    Friend WithEvents chkCustom18 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCustom1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom7 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom8 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom9 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom10 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom11 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom12 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom13 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom14 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom15 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom16 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom17 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom18 As System.Windows.Forms.TextBox
    Friend WithEvents cmbCustom1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom11 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom12 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom13 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom14 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom15 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom16 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom17 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustom18 As System.Windows.Forms.ComboBox
End Class
