Partial Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.but15 = New System.Windows.Forms.Button()
        Me.butTab = New System.Windows.Forms.Button()
        Me.but16 = New System.Windows.Forms.Button()
        Me.but17 = New System.Windows.Forms.Button()
        Me.but18 = New System.Windows.Forms.Button()
        Me.but19 = New System.Windows.Forms.Button()
        Me.but20 = New System.Windows.Forms.Button()
        Me.but21 = New System.Windows.Forms.Button()
        Me.but22 = New System.Windows.Forms.Button()
        Me.but23 = New System.Windows.Forms.Button()
        Me.but24 = New System.Windows.Forms.Button()
        Me.but25 = New System.Windows.Forms.Button()
        Me.but26 = New System.Windows.Forms.Button()
        Me.but27 = New System.Windows.Forms.Button()
        Me.butBackspace = New System.Windows.Forms.Button()
        Me.but30 = New System.Windows.Forms.Button()
        Me.but31 = New System.Windows.Forms.Button()
        Me.but32 = New System.Windows.Forms.Button()
        Me.but33 = New System.Windows.Forms.Button()
        Me.but34 = New System.Windows.Forms.Button()
        Me.but35 = New System.Windows.Forms.Button()
        Me.but36 = New System.Windows.Forms.Button()
        Me.but37 = New System.Windows.Forms.Button()
        Me.but38 = New System.Windows.Forms.Button()
        Me.but39 = New System.Windows.Forms.Button()
        Me.but40 = New System.Windows.Forms.Button()
        Me.but41 = New System.Windows.Forms.Button()
        Me.but42 = New System.Windows.Forms.Button()
        Me.but44 = New System.Windows.Forms.Button()
        Me.but45 = New System.Windows.Forms.Button()
        Me.but46 = New System.Windows.Forms.Button()
        Me.but47 = New System.Windows.Forms.Button()
        Me.but48 = New System.Windows.Forms.Button()
        Me.but49 = New System.Windows.Forms.Button()
        Me.but50 = New System.Windows.Forms.Button()
        Me.but51 = New System.Windows.Forms.Button()
        Me.but52 = New System.Windows.Forms.Button()
        Me.but53 = New System.Windows.Forms.Button()
        Me.but54 = New System.Windows.Forms.Button()
        Me.butEnter = New System.Windows.Forms.Button()
        Me.but57 = New System.Windows.Forms.Button()
        Me.but58 = New System.Windows.Forms.Button()
        Me.but59 = New System.Windows.Forms.Button()
        Me.but60 = New System.Windows.Forms.Button()
        Me.but61 = New System.Windows.Forms.Button()
        Me.but62 = New System.Windows.Forms.Button()
        Me.but63 = New System.Windows.Forms.Button()
        Me.but64 = New System.Windows.Forms.Button()
        Me.but65 = New System.Windows.Forms.Button()
        Me.but66 = New System.Windows.Forms.Button()
        Me.but71 = New System.Windows.Forms.Button()
        Me.but77 = New System.Windows.Forms.Button()
        Me.but78 = New System.Windows.Forms.Button()
        Me.but79 = New System.Windows.Forms.Button()
        Me.but83 = New System.Windows.Forms.Button()
        Me.but82 = New System.Windows.Forms.Button()
        Me.but81 = New System.Windows.Forms.Button()
        Me.but80 = New System.Windows.Forms.Button()
        Me.but86 = New System.Windows.Forms.Button()
        Me.but85 = New System.Windows.Forms.Button()
        Me.but84 = New System.Windows.Forms.Button()
        Me.butEnter2 = New System.Windows.Forms.Button()
        Me.but89 = New System.Windows.Forms.Button()
        Me.but88 = New System.Windows.Forms.Button()
        Me.but87 = New System.Windows.Forms.Button()
        Me.but92 = New System.Windows.Forms.Button()
        Me.but91 = New System.Windows.Forms.Button()
        Me.chkCaps = New System.Windows.Forms.CheckBox()
        Me.chkLShift = New System.Windows.Forms.CheckBox()
        Me.chkRShift = New System.Windows.Forms.CheckBox()
        Me.but72 = New System.Windows.Forms.Button()
        Me.but73 = New System.Windows.Forms.Button()
        Me.but74 = New System.Windows.Forms.Button()
        Me.but75 = New System.Windows.Forms.Button()
        Me.but68 = New System.Windows.Forms.Button()
        Me.but70 = New System.Windows.Forms.Button()
        Me.but69 = New System.Windows.Forms.Button()
        Me.butEscape = New System.Windows.Forms.Button()
        Me.but1 = New System.Windows.Forms.Button()
        Me.but2 = New System.Windows.Forms.Button()
        Me.but3 = New System.Windows.Forms.Button()
        Me.but4 = New System.Windows.Forms.Button()
        Me.but5 = New System.Windows.Forms.Button()
        Me.but6 = New System.Windows.Forms.Button()
        Me.but7 = New System.Windows.Forms.Button()
        Me.but8 = New System.Windows.Forms.Button()
        Me.but9 = New System.Windows.Forms.Button()
        Me.but10 = New System.Windows.Forms.Button()
        Me.but11 = New System.Windows.Forms.Button()
        Me.but12 = New System.Windows.Forms.Button()
        Me.but13 = New System.Windows.Forms.Button()
        Me.butDelete = New System.Windows.Forms.Button()
        Me.but76 = New System.Windows.Forms.Button()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.lblPrompt = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'but15
        '
        Me.but15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but15.Location = New System.Drawing.Point(9, 89)
        Me.but15.Margin = New System.Windows.Forms.Padding(0)
        Me.but15.Name = "but15"
        Me.but15.Size = New System.Drawing.Size(40, 40)
        Me.but15.TabIndex = 16
        Me.but15.Tag = "15"
        Me.but15.Text = "`"
        Me.but15.UseVisualStyleBackColor = True
        '
        'butTab
        '
        Me.butTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butTab.Enabled = False
        Me.butTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab.Location = New System.Drawing.Point(9, 129)
        Me.butTab.Margin = New System.Windows.Forms.Padding(0)
        Me.butTab.Name = "butTab"
        Me.butTab.Size = New System.Drawing.Size(60, 40)
        Me.butTab.TabIndex = 30
        Me.butTab.Tag = "29"
        Me.butTab.Text = "⇥"
        Me.butTab.UseVisualStyleBackColor = True
        '
        'but16
        '
        Me.but16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but16.Location = New System.Drawing.Point(49, 89)
        Me.but16.Margin = New System.Windows.Forms.Padding(0)
        Me.but16.Name = "but16"
        Me.but16.Size = New System.Drawing.Size(40, 40)
        Me.but16.TabIndex = 17
        Me.but16.Tag = "16"
        Me.but16.Text = "1"
        Me.but16.UseVisualStyleBackColor = True
        '
        'but17
        '
        Me.but17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but17.Location = New System.Drawing.Point(89, 89)
        Me.but17.Margin = New System.Windows.Forms.Padding(0)
        Me.but17.Name = "but17"
        Me.but17.Size = New System.Drawing.Size(40, 40)
        Me.but17.TabIndex = 18
        Me.but17.Tag = "17"
        Me.but17.Text = "2"
        Me.but17.UseVisualStyleBackColor = True
        '
        'but18
        '
        Me.but18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but18.Location = New System.Drawing.Point(129, 89)
        Me.but18.Margin = New System.Windows.Forms.Padding(0)
        Me.but18.Name = "but18"
        Me.but18.Size = New System.Drawing.Size(40, 40)
        Me.but18.TabIndex = 19
        Me.but18.Tag = "18"
        Me.but18.Text = "3"
        Me.but18.UseVisualStyleBackColor = True
        '
        'but19
        '
        Me.but19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but19.Location = New System.Drawing.Point(169, 89)
        Me.but19.Margin = New System.Windows.Forms.Padding(0)
        Me.but19.Name = "but19"
        Me.but19.Size = New System.Drawing.Size(40, 40)
        Me.but19.TabIndex = 20
        Me.but19.Tag = "19"
        Me.but19.Text = "4"
        Me.but19.UseVisualStyleBackColor = True
        '
        'but20
        '
        Me.but20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but20.Location = New System.Drawing.Point(209, 89)
        Me.but20.Margin = New System.Windows.Forms.Padding(0)
        Me.but20.Name = "but20"
        Me.but20.Size = New System.Drawing.Size(40, 40)
        Me.but20.TabIndex = 21
        Me.but20.Tag = "20"
        Me.but20.Text = "5"
        Me.but20.UseVisualStyleBackColor = True
        '
        'but21
        '
        Me.but21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but21.Location = New System.Drawing.Point(249, 89)
        Me.but21.Margin = New System.Windows.Forms.Padding(0)
        Me.but21.Name = "but21"
        Me.but21.Size = New System.Drawing.Size(40, 40)
        Me.but21.TabIndex = 22
        Me.but21.Tag = "21"
        Me.but21.Text = "6"
        Me.but21.UseVisualStyleBackColor = True
        '
        'but22
        '
        Me.but22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but22.Location = New System.Drawing.Point(289, 89)
        Me.but22.Margin = New System.Windows.Forms.Padding(0)
        Me.but22.Name = "but22"
        Me.but22.Size = New System.Drawing.Size(40, 40)
        Me.but22.TabIndex = 23
        Me.but22.Tag = "22"
        Me.but22.Text = "7"
        Me.but22.UseVisualStyleBackColor = True
        '
        'but23
        '
        Me.but23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but23.Location = New System.Drawing.Point(329, 89)
        Me.but23.Margin = New System.Windows.Forms.Padding(0)
        Me.but23.Name = "but23"
        Me.but23.Size = New System.Drawing.Size(40, 40)
        Me.but23.TabIndex = 24
        Me.but23.Tag = "23"
        Me.but23.Text = "8"
        Me.but23.UseVisualStyleBackColor = True
        '
        'but24
        '
        Me.but24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but24.Location = New System.Drawing.Point(369, 89)
        Me.but24.Margin = New System.Windows.Forms.Padding(0)
        Me.but24.Name = "but24"
        Me.but24.Size = New System.Drawing.Size(40, 40)
        Me.but24.TabIndex = 25
        Me.but24.Tag = "24"
        Me.but24.Text = "9"
        Me.but24.UseVisualStyleBackColor = True
        '
        'but25
        '
        Me.but25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but25.Location = New System.Drawing.Point(409, 89)
        Me.but25.Margin = New System.Windows.Forms.Padding(0)
        Me.but25.Name = "but25"
        Me.but25.Size = New System.Drawing.Size(40, 40)
        Me.but25.TabIndex = 26
        Me.but25.Tag = "25"
        Me.but25.Text = "0"
        Me.but25.UseVisualStyleBackColor = True
        '
        'but26
        '
        Me.but26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but26.Location = New System.Drawing.Point(449, 89)
        Me.but26.Margin = New System.Windows.Forms.Padding(0)
        Me.but26.Name = "but26"
        Me.but26.Size = New System.Drawing.Size(40, 40)
        Me.but26.TabIndex = 27
        Me.but26.Tag = "26"
        Me.but26.Text = "-"
        Me.but26.UseVisualStyleBackColor = True
        '
        'but27
        '
        Me.but27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but27.Location = New System.Drawing.Point(489, 89)
        Me.but27.Margin = New System.Windows.Forms.Padding(0)
        Me.but27.Name = "but27"
        Me.but27.Size = New System.Drawing.Size(40, 40)
        Me.but27.TabIndex = 28
        Me.but27.Tag = "27"
        Me.but27.Text = "="
        Me.but27.UseVisualStyleBackColor = True
        '
        'butBackspace
        '
        Me.butBackspace.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butBackspace.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butBackspace.Location = New System.Drawing.Point(529, 89)
        Me.butBackspace.Margin = New System.Windows.Forms.Padding(0)
        Me.butBackspace.Name = "butBackspace"
        Me.butBackspace.Size = New System.Drawing.Size(80, 40)
        Me.butBackspace.TabIndex = 29
        Me.butBackspace.Tag = "28"
        Me.butBackspace.Text = "←"
        Me.butBackspace.UseVisualStyleBackColor = True
        '
        'but30
        '
        Me.but30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but30.Location = New System.Drawing.Point(69, 129)
        Me.but30.Margin = New System.Windows.Forms.Padding(0)
        Me.but30.Name = "but30"
        Me.but30.Size = New System.Drawing.Size(40, 40)
        Me.but30.TabIndex = 31
        Me.but30.Tag = "30"
        Me.but30.Text = "q"
        Me.but30.UseVisualStyleBackColor = True
        '
        'but31
        '
        Me.but31.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but31.Location = New System.Drawing.Point(109, 129)
        Me.but31.Margin = New System.Windows.Forms.Padding(0)
        Me.but31.Name = "but31"
        Me.but31.Size = New System.Drawing.Size(40, 40)
        Me.but31.TabIndex = 32
        Me.but31.Tag = "31"
        Me.but31.Text = "w"
        Me.but31.UseVisualStyleBackColor = True
        '
        'but32
        '
        Me.but32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but32.Location = New System.Drawing.Point(149, 129)
        Me.but32.Margin = New System.Windows.Forms.Padding(0)
        Me.but32.Name = "but32"
        Me.but32.Size = New System.Drawing.Size(40, 40)
        Me.but32.TabIndex = 33
        Me.but32.Tag = "32"
        Me.but32.Text = "e"
        Me.but32.UseVisualStyleBackColor = True
        '
        'but33
        '
        Me.but33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but33.Location = New System.Drawing.Point(189, 129)
        Me.but33.Margin = New System.Windows.Forms.Padding(0)
        Me.but33.Name = "but33"
        Me.but33.Size = New System.Drawing.Size(40, 40)
        Me.but33.TabIndex = 34
        Me.but33.Tag = "33"
        Me.but33.Text = "r"
        Me.but33.UseVisualStyleBackColor = True
        '
        'but34
        '
        Me.but34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but34.Location = New System.Drawing.Point(229, 129)
        Me.but34.Margin = New System.Windows.Forms.Padding(0)
        Me.but34.Name = "but34"
        Me.but34.Size = New System.Drawing.Size(40, 40)
        Me.but34.TabIndex = 35
        Me.but34.Tag = "34"
        Me.but34.Text = "t"
        Me.but34.UseVisualStyleBackColor = True
        '
        'but35
        '
        Me.but35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but35.Location = New System.Drawing.Point(269, 129)
        Me.but35.Margin = New System.Windows.Forms.Padding(0)
        Me.but35.Name = "but35"
        Me.but35.Size = New System.Drawing.Size(40, 40)
        Me.but35.TabIndex = 36
        Me.but35.Tag = "35"
        Me.but35.Text = "y"
        Me.but35.UseVisualStyleBackColor = True
        '
        'but36
        '
        Me.but36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but36.Location = New System.Drawing.Point(309, 129)
        Me.but36.Margin = New System.Windows.Forms.Padding(0)
        Me.but36.Name = "but36"
        Me.but36.Size = New System.Drawing.Size(40, 40)
        Me.but36.TabIndex = 37
        Me.but36.Tag = "36"
        Me.but36.Text = "u"
        Me.but36.UseVisualStyleBackColor = True
        '
        'but37
        '
        Me.but37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but37.Location = New System.Drawing.Point(349, 129)
        Me.but37.Margin = New System.Windows.Forms.Padding(0)
        Me.but37.Name = "but37"
        Me.but37.Size = New System.Drawing.Size(40, 40)
        Me.but37.TabIndex = 38
        Me.but37.Tag = "37"
        Me.but37.Text = "i"
        Me.but37.UseVisualStyleBackColor = True
        '
        'but38
        '
        Me.but38.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but38.Location = New System.Drawing.Point(389, 129)
        Me.but38.Margin = New System.Windows.Forms.Padding(0)
        Me.but38.Name = "but38"
        Me.but38.Size = New System.Drawing.Size(40, 40)
        Me.but38.TabIndex = 39
        Me.but38.Tag = "38"
        Me.but38.Text = "o"
        Me.but38.UseVisualStyleBackColor = True
        '
        'but39
        '
        Me.but39.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but39.Location = New System.Drawing.Point(429, 129)
        Me.but39.Margin = New System.Windows.Forms.Padding(0)
        Me.but39.Name = "but39"
        Me.but39.Size = New System.Drawing.Size(40, 40)
        Me.but39.TabIndex = 40
        Me.but39.Tag = "39"
        Me.but39.Text = "p"
        Me.but39.UseVisualStyleBackColor = True
        '
        'but40
        '
        Me.but40.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but40.Location = New System.Drawing.Point(469, 129)
        Me.but40.Margin = New System.Windows.Forms.Padding(0)
        Me.but40.Name = "but40"
        Me.but40.Size = New System.Drawing.Size(40, 40)
        Me.but40.TabIndex = 41
        Me.but40.Tag = "40"
        Me.but40.Text = "["
        Me.but40.UseVisualStyleBackColor = True
        '
        'but41
        '
        Me.but41.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but41.Location = New System.Drawing.Point(509, 129)
        Me.but41.Margin = New System.Windows.Forms.Padding(0)
        Me.but41.Name = "but41"
        Me.but41.Size = New System.Drawing.Size(40, 40)
        Me.but41.TabIndex = 42
        Me.but41.Tag = "41"
        Me.but41.Text = "]"
        Me.but41.UseVisualStyleBackColor = True
        '
        'but42
        '
        Me.but42.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but42.Location = New System.Drawing.Point(549, 129)
        Me.but42.Margin = New System.Windows.Forms.Padding(0)
        Me.but42.Name = "but42"
        Me.but42.Size = New System.Drawing.Size(60, 40)
        Me.but42.TabIndex = 43
        Me.but42.Tag = "42"
        Me.but42.Text = "\"
        Me.but42.UseVisualStyleBackColor = True
        '
        'but44
        '
        Me.but44.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but44.Location = New System.Drawing.Point(79, 169)
        Me.but44.Margin = New System.Windows.Forms.Padding(0)
        Me.but44.Name = "but44"
        Me.but44.Size = New System.Drawing.Size(40, 40)
        Me.but44.TabIndex = 45
        Me.but44.Tag = "44"
        Me.but44.Text = "a"
        Me.but44.UseVisualStyleBackColor = True
        '
        'but45
        '
        Me.but45.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but45.Location = New System.Drawing.Point(119, 169)
        Me.but45.Margin = New System.Windows.Forms.Padding(0)
        Me.but45.Name = "but45"
        Me.but45.Size = New System.Drawing.Size(40, 40)
        Me.but45.TabIndex = 46
        Me.but45.Tag = "45"
        Me.but45.Text = "s"
        Me.but45.UseVisualStyleBackColor = True
        '
        'but46
        '
        Me.but46.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but46.Location = New System.Drawing.Point(159, 169)
        Me.but46.Margin = New System.Windows.Forms.Padding(0)
        Me.but46.Name = "but46"
        Me.but46.Size = New System.Drawing.Size(40, 40)
        Me.but46.TabIndex = 47
        Me.but46.Tag = "46"
        Me.but46.Text = "d"
        Me.but46.UseVisualStyleBackColor = True
        '
        'but47
        '
        Me.but47.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but47.Location = New System.Drawing.Point(199, 169)
        Me.but47.Margin = New System.Windows.Forms.Padding(0)
        Me.but47.Name = "but47"
        Me.but47.Size = New System.Drawing.Size(40, 40)
        Me.but47.TabIndex = 48
        Me.but47.Tag = "47"
        Me.but47.Text = "f"
        Me.but47.UseVisualStyleBackColor = True
        '
        'but48
        '
        Me.but48.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but48.Location = New System.Drawing.Point(239, 169)
        Me.but48.Margin = New System.Windows.Forms.Padding(0)
        Me.but48.Name = "but48"
        Me.but48.Size = New System.Drawing.Size(40, 40)
        Me.but48.TabIndex = 49
        Me.but48.Tag = "48"
        Me.but48.Text = "g"
        Me.but48.UseVisualStyleBackColor = True
        '
        'but49
        '
        Me.but49.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but49.Location = New System.Drawing.Point(279, 169)
        Me.but49.Margin = New System.Windows.Forms.Padding(0)
        Me.but49.Name = "but49"
        Me.but49.Size = New System.Drawing.Size(40, 40)
        Me.but49.TabIndex = 50
        Me.but49.Tag = "49"
        Me.but49.Text = "h"
        Me.but49.UseVisualStyleBackColor = True
        '
        'but50
        '
        Me.but50.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but50.Location = New System.Drawing.Point(319, 169)
        Me.but50.Margin = New System.Windows.Forms.Padding(0)
        Me.but50.Name = "but50"
        Me.but50.Size = New System.Drawing.Size(40, 40)
        Me.but50.TabIndex = 51
        Me.but50.Tag = "50"
        Me.but50.Text = "j"
        Me.but50.UseVisualStyleBackColor = True
        '
        'but51
        '
        Me.but51.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but51.Location = New System.Drawing.Point(359, 169)
        Me.but51.Margin = New System.Windows.Forms.Padding(0)
        Me.but51.Name = "but51"
        Me.but51.Size = New System.Drawing.Size(40, 40)
        Me.but51.TabIndex = 52
        Me.but51.Tag = "51"
        Me.but51.Text = "k"
        Me.but51.UseVisualStyleBackColor = True
        '
        'but52
        '
        Me.but52.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but52.Location = New System.Drawing.Point(399, 169)
        Me.but52.Margin = New System.Windows.Forms.Padding(0)
        Me.but52.Name = "but52"
        Me.but52.Size = New System.Drawing.Size(40, 40)
        Me.but52.TabIndex = 53
        Me.but52.Tag = "52"
        Me.but52.Text = "l"
        Me.but52.UseVisualStyleBackColor = True
        '
        'but53
        '
        Me.but53.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but53.Location = New System.Drawing.Point(439, 169)
        Me.but53.Margin = New System.Windows.Forms.Padding(0)
        Me.but53.Name = "but53"
        Me.but53.Size = New System.Drawing.Size(40, 40)
        Me.but53.TabIndex = 54
        Me.but53.Tag = "53"
        Me.but53.Text = ";"
        Me.but53.UseVisualStyleBackColor = True
        '
        'but54
        '
        Me.but54.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but54.Location = New System.Drawing.Point(479, 169)
        Me.but54.Margin = New System.Windows.Forms.Padding(0)
        Me.but54.Name = "but54"
        Me.but54.Size = New System.Drawing.Size(40, 40)
        Me.but54.TabIndex = 55
        Me.but54.Tag = "54"
        Me.but54.Text = "'"
        Me.but54.UseVisualStyleBackColor = True
        '
        'butEnter
        '
        Me.butEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEnter.Location = New System.Drawing.Point(519, 169)
        Me.butEnter.Margin = New System.Windows.Forms.Padding(0)
        Me.butEnter.Name = "butEnter"
        Me.butEnter.Size = New System.Drawing.Size(90, 40)
        Me.butEnter.TabIndex = 56
        Me.butEnter.Tag = "55"
        Me.butEnter.Text = "↩ Enter"
        Me.butEnter.UseVisualStyleBackColor = True
        '
        'but57
        '
        Me.but57.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but57.Location = New System.Drawing.Point(99, 209)
        Me.but57.Margin = New System.Windows.Forms.Padding(0)
        Me.but57.Name = "but57"
        Me.but57.Size = New System.Drawing.Size(40, 40)
        Me.but57.TabIndex = 58
        Me.but57.Tag = "57"
        Me.but57.Text = "z"
        Me.but57.UseVisualStyleBackColor = True
        '
        'but58
        '
        Me.but58.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but58.Location = New System.Drawing.Point(139, 209)
        Me.but58.Margin = New System.Windows.Forms.Padding(0)
        Me.but58.Name = "but58"
        Me.but58.Size = New System.Drawing.Size(40, 40)
        Me.but58.TabIndex = 59
        Me.but58.Tag = "58"
        Me.but58.Text = "x"
        Me.but58.UseVisualStyleBackColor = True
        '
        'but59
        '
        Me.but59.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but59.Location = New System.Drawing.Point(179, 209)
        Me.but59.Margin = New System.Windows.Forms.Padding(0)
        Me.but59.Name = "but59"
        Me.but59.Size = New System.Drawing.Size(40, 40)
        Me.but59.TabIndex = 60
        Me.but59.Tag = "59"
        Me.but59.Text = "c"
        Me.but59.UseVisualStyleBackColor = True
        '
        'but60
        '
        Me.but60.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but60.Location = New System.Drawing.Point(219, 209)
        Me.but60.Margin = New System.Windows.Forms.Padding(0)
        Me.but60.Name = "but60"
        Me.but60.Size = New System.Drawing.Size(40, 40)
        Me.but60.TabIndex = 61
        Me.but60.Tag = "60"
        Me.but60.Text = "v"
        Me.but60.UseVisualStyleBackColor = True
        '
        'but61
        '
        Me.but61.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but61.Location = New System.Drawing.Point(259, 209)
        Me.but61.Margin = New System.Windows.Forms.Padding(0)
        Me.but61.Name = "but61"
        Me.but61.Size = New System.Drawing.Size(40, 40)
        Me.but61.TabIndex = 62
        Me.but61.Tag = "61"
        Me.but61.Text = "b"
        Me.but61.UseVisualStyleBackColor = True
        '
        'but62
        '
        Me.but62.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but62.Location = New System.Drawing.Point(299, 209)
        Me.but62.Margin = New System.Windows.Forms.Padding(0)
        Me.but62.Name = "but62"
        Me.but62.Size = New System.Drawing.Size(40, 40)
        Me.but62.TabIndex = 63
        Me.but62.Tag = "62"
        Me.but62.Text = "n"
        Me.but62.UseVisualStyleBackColor = True
        '
        'but63
        '
        Me.but63.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but63.Location = New System.Drawing.Point(339, 209)
        Me.but63.Margin = New System.Windows.Forms.Padding(0)
        Me.but63.Name = "but63"
        Me.but63.Size = New System.Drawing.Size(40, 40)
        Me.but63.TabIndex = 64
        Me.but63.Tag = "63"
        Me.but63.Text = "m"
        Me.but63.UseVisualStyleBackColor = True
        '
        'but64
        '
        Me.but64.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but64.Location = New System.Drawing.Point(379, 209)
        Me.but64.Margin = New System.Windows.Forms.Padding(0)
        Me.but64.Name = "but64"
        Me.but64.Size = New System.Drawing.Size(40, 40)
        Me.but64.TabIndex = 65
        Me.but64.Tag = "64"
        Me.but64.Text = ","
        Me.but64.UseVisualStyleBackColor = True
        '
        'but65
        '
        Me.but65.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but65.Location = New System.Drawing.Point(419, 209)
        Me.but65.Margin = New System.Windows.Forms.Padding(0)
        Me.but65.Name = "but65"
        Me.but65.Size = New System.Drawing.Size(40, 40)
        Me.but65.TabIndex = 66
        Me.but65.Tag = "65"
        Me.but65.Text = "."
        Me.but65.UseVisualStyleBackColor = True
        '
        'but66
        '
        Me.but66.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but66.Location = New System.Drawing.Point(459, 209)
        Me.but66.Margin = New System.Windows.Forms.Padding(0)
        Me.but66.Name = "but66"
        Me.but66.Size = New System.Drawing.Size(40, 40)
        Me.but66.TabIndex = 67
        Me.but66.Tag = "66"
        Me.but66.Text = "/"
        Me.but66.UseVisualStyleBackColor = True
        '
        'but71
        '
        Me.but71.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but71.Location = New System.Drawing.Point(139, 249)
        Me.but71.Margin = New System.Windows.Forms.Padding(0)
        Me.but71.Name = "but71"
        Me.but71.Size = New System.Drawing.Size(280, 40)
        Me.but71.TabIndex = 72
        Me.but71.Tag = "71"
        Me.but71.Text = " "
        Me.but71.UseVisualStyleBackColor = True
        '
        'but77
        '
        Me.but77.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but77.Location = New System.Drawing.Point(661, 89)
        Me.but77.Margin = New System.Windows.Forms.Padding(0)
        Me.but77.Name = "but77"
        Me.but77.Size = New System.Drawing.Size(40, 40)
        Me.but77.TabIndex = 78
        Me.but77.Tag = "77"
        Me.but77.Text = "/"
        Me.but77.UseVisualStyleBackColor = True
        '
        'but78
        '
        Me.but78.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but78.Location = New System.Drawing.Point(701, 89)
        Me.but78.Margin = New System.Windows.Forms.Padding(0)
        Me.but78.Name = "but78"
        Me.but78.Size = New System.Drawing.Size(40, 40)
        Me.but78.TabIndex = 79
        Me.but78.Tag = "78"
        Me.but78.Text = "*"
        Me.but78.UseVisualStyleBackColor = True
        '
        'but79
        '
        Me.but79.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but79.Location = New System.Drawing.Point(741, 89)
        Me.but79.Margin = New System.Windows.Forms.Padding(0)
        Me.but79.Name = "but79"
        Me.but79.Size = New System.Drawing.Size(40, 40)
        Me.but79.TabIndex = 80
        Me.but79.Tag = "79"
        Me.but79.Text = "-"
        Me.but79.UseVisualStyleBackColor = True
        '
        'but83
        '
        Me.but83.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but83.Location = New System.Drawing.Point(741, 129)
        Me.but83.Margin = New System.Windows.Forms.Padding(0)
        Me.but83.Name = "but83"
        Me.but83.Size = New System.Drawing.Size(40, 80)
        Me.but83.TabIndex = 84
        Me.but83.Tag = "83"
        Me.but83.Text = "+"
        Me.but83.UseVisualStyleBackColor = True
        '
        'but82
        '
        Me.but82.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but82.Location = New System.Drawing.Point(701, 129)
        Me.but82.Margin = New System.Windows.Forms.Padding(0)
        Me.but82.Name = "but82"
        Me.but82.Size = New System.Drawing.Size(40, 40)
        Me.but82.TabIndex = 83
        Me.but82.Tag = "82"
        Me.but82.Text = "9"
        Me.but82.UseVisualStyleBackColor = True
        '
        'but81
        '
        Me.but81.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but81.Location = New System.Drawing.Point(661, 129)
        Me.but81.Margin = New System.Windows.Forms.Padding(0)
        Me.but81.Name = "but81"
        Me.but81.Size = New System.Drawing.Size(40, 40)
        Me.but81.TabIndex = 82
        Me.but81.Tag = "81"
        Me.but81.Text = "8"
        Me.but81.UseVisualStyleBackColor = True
        '
        'but80
        '
        Me.but80.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but80.Location = New System.Drawing.Point(621, 129)
        Me.but80.Margin = New System.Windows.Forms.Padding(0)
        Me.but80.Name = "but80"
        Me.but80.Size = New System.Drawing.Size(40, 40)
        Me.but80.TabIndex = 81
        Me.but80.Tag = "80"
        Me.but80.Text = "7"
        Me.but80.UseVisualStyleBackColor = True
        '
        'but86
        '
        Me.but86.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but86.Location = New System.Drawing.Point(701, 169)
        Me.but86.Margin = New System.Windows.Forms.Padding(0)
        Me.but86.Name = "but86"
        Me.but86.Size = New System.Drawing.Size(40, 40)
        Me.but86.TabIndex = 87
        Me.but86.Tag = "86"
        Me.but86.Text = "6"
        Me.but86.UseVisualStyleBackColor = True
        '
        'but85
        '
        Me.but85.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but85.Location = New System.Drawing.Point(661, 169)
        Me.but85.Margin = New System.Windows.Forms.Padding(0)
        Me.but85.Name = "but85"
        Me.but85.Size = New System.Drawing.Size(40, 40)
        Me.but85.TabIndex = 86
        Me.but85.Tag = "85"
        Me.but85.Text = "5"
        Me.but85.UseVisualStyleBackColor = True
        '
        'but84
        '
        Me.but84.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but84.Location = New System.Drawing.Point(621, 169)
        Me.but84.Margin = New System.Windows.Forms.Padding(0)
        Me.but84.Name = "but84"
        Me.but84.Size = New System.Drawing.Size(40, 40)
        Me.but84.TabIndex = 85
        Me.but84.Tag = "84"
        Me.but84.Text = "4"
        Me.but84.UseVisualStyleBackColor = True
        '
        'butEnter2
        '
        Me.butEnter2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butEnter2.Location = New System.Drawing.Point(741, 209)
        Me.butEnter2.Margin = New System.Windows.Forms.Padding(0)
        Me.butEnter2.Name = "butEnter2"
        Me.butEnter2.Size = New System.Drawing.Size(40, 80)
        Me.butEnter2.TabIndex = 91
        Me.butEnter2.Tag = "90"
        Me.butEnter2.Text = "ENT"
        Me.butEnter2.UseVisualStyleBackColor = True
        '
        'but89
        '
        Me.but89.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but89.Location = New System.Drawing.Point(701, 209)
        Me.but89.Margin = New System.Windows.Forms.Padding(0)
        Me.but89.Name = "but89"
        Me.but89.Size = New System.Drawing.Size(40, 40)
        Me.but89.TabIndex = 90
        Me.but89.Tag = "89"
        Me.but89.Text = "3"
        Me.but89.UseVisualStyleBackColor = True
        '
        'but88
        '
        Me.but88.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but88.Location = New System.Drawing.Point(661, 209)
        Me.but88.Margin = New System.Windows.Forms.Padding(0)
        Me.but88.Name = "but88"
        Me.but88.Size = New System.Drawing.Size(40, 40)
        Me.but88.TabIndex = 89
        Me.but88.Tag = "88"
        Me.but88.Text = "2"
        Me.but88.UseVisualStyleBackColor = True
        '
        'but87
        '
        Me.but87.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but87.Location = New System.Drawing.Point(621, 209)
        Me.but87.Margin = New System.Windows.Forms.Padding(0)
        Me.but87.Name = "but87"
        Me.but87.Size = New System.Drawing.Size(40, 40)
        Me.but87.TabIndex = 88
        Me.but87.Tag = "87"
        Me.but87.Text = "1"
        Me.but87.UseVisualStyleBackColor = True
        '
        'but92
        '
        Me.but92.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but92.Location = New System.Drawing.Point(701, 249)
        Me.but92.Margin = New System.Windows.Forms.Padding(0)
        Me.but92.Name = "but92"
        Me.but92.Size = New System.Drawing.Size(40, 40)
        Me.but92.TabIndex = 93
        Me.but92.Tag = "92"
        Me.but92.Text = "."
        Me.but92.UseVisualStyleBackColor = True
        '
        'but91
        '
        Me.but91.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but91.Location = New System.Drawing.Point(621, 249)
        Me.but91.Margin = New System.Windows.Forms.Padding(0)
        Me.but91.Name = "but91"
        Me.but91.Size = New System.Drawing.Size(80, 40)
        Me.but91.TabIndex = 92
        Me.but91.Tag = "91"
        Me.but91.Text = "0"
        Me.but91.UseVisualStyleBackColor = True
        '
        'chkCaps
        '
        Me.chkCaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCaps.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCaps.Location = New System.Drawing.Point(9, 169)
        Me.chkCaps.Margin = New System.Windows.Forms.Padding(0)
        Me.chkCaps.Name = "chkCaps"
        Me.chkCaps.Size = New System.Drawing.Size(70, 40)
        Me.chkCaps.TabIndex = 44
        Me.chkCaps.Tag = "43"
        Me.chkCaps.Text = "CAPS"
        Me.chkCaps.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkCaps.UseVisualStyleBackColor = True
        '
        'chkLShift
        '
        Me.chkLShift.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLShift.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkLShift.Location = New System.Drawing.Point(9, 209)
        Me.chkLShift.Margin = New System.Windows.Forms.Padding(0)
        Me.chkLShift.Name = "chkLShift"
        Me.chkLShift.Size = New System.Drawing.Size(90, 40)
        Me.chkLShift.TabIndex = 57
        Me.chkLShift.Tag = "56"
        Me.chkLShift.Text = "SHIFT"
        Me.chkLShift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkLShift.UseVisualStyleBackColor = True
        '
        'chkRShift
        '
        Me.chkRShift.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRShift.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkRShift.Location = New System.Drawing.Point(499, 209)
        Me.chkRShift.Margin = New System.Windows.Forms.Padding(0)
        Me.chkRShift.Name = "chkRShift"
        Me.chkRShift.Size = New System.Drawing.Size(110, 40)
        Me.chkRShift.TabIndex = 68
        Me.chkRShift.Tag = "67"
        Me.chkRShift.Text = "SHIFT"
        Me.chkRShift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkRShift.UseVisualStyleBackColor = True
        '
        'but72
        '
        Me.but72.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but72.Enabled = False
        Me.but72.Location = New System.Drawing.Point(419, 249)
        Me.but72.Margin = New System.Windows.Forms.Padding(0)
        Me.but72.Name = "but72"
        Me.but72.Size = New System.Drawing.Size(40, 40)
        Me.but72.TabIndex = 73
        Me.but72.Tag = "72"
        Me.but72.Text = "alt"
        Me.but72.UseVisualStyleBackColor = True
        '
        'but73
        '
        Me.but73.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but73.Enabled = False
        Me.but73.Location = New System.Drawing.Point(459, 249)
        Me.but73.Margin = New System.Windows.Forms.Padding(0)
        Me.but73.Name = "but73"
        Me.but73.Size = New System.Drawing.Size(40, 40)
        Me.but73.TabIndex = 74
        Me.but73.Tag = "73"
        Me.but73.UseVisualStyleBackColor = True
        '
        'but74
        '
        Me.but74.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but74.Enabled = False
        Me.but74.Location = New System.Drawing.Point(499, 249)
        Me.but74.Margin = New System.Windows.Forms.Padding(0)
        Me.but74.Name = "but74"
        Me.but74.Size = New System.Drawing.Size(40, 40)
        Me.but74.TabIndex = 75
        Me.but74.Tag = "74"
        Me.but74.UseVisualStyleBackColor = True
        '
        'but75
        '
        Me.but75.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but75.Enabled = False
        Me.but75.Location = New System.Drawing.Point(539, 249)
        Me.but75.Margin = New System.Windows.Forms.Padding(0)
        Me.but75.Name = "but75"
        Me.but75.Size = New System.Drawing.Size(70, 40)
        Me.but75.TabIndex = 76
        Me.but75.Tag = "75"
        Me.but75.Text = "ctrl"
        Me.but75.UseVisualStyleBackColor = True
        '
        'but68
        '
        Me.but68.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but68.Enabled = False
        Me.but68.Location = New System.Drawing.Point(9, 249)
        Me.but68.Margin = New System.Windows.Forms.Padding(0)
        Me.but68.Name = "but68"
        Me.but68.Size = New System.Drawing.Size(50, 40)
        Me.but68.TabIndex = 69
        Me.but68.Tag = "68"
        Me.but68.Text = "ctrl"
        Me.but68.UseVisualStyleBackColor = True
        '
        'but70
        '
        Me.but70.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but70.Enabled = False
        Me.but70.Location = New System.Drawing.Point(99, 249)
        Me.but70.Margin = New System.Windows.Forms.Padding(0)
        Me.but70.Name = "but70"
        Me.but70.Size = New System.Drawing.Size(40, 40)
        Me.but70.TabIndex = 71
        Me.but70.Tag = "70"
        Me.but70.Text = "alt"
        Me.but70.UseVisualStyleBackColor = True
        '
        'but69
        '
        Me.but69.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but69.Enabled = False
        Me.but69.Location = New System.Drawing.Point(59, 249)
        Me.but69.Margin = New System.Windows.Forms.Padding(0)
        Me.but69.Name = "but69"
        Me.but69.Size = New System.Drawing.Size(40, 40)
        Me.but69.TabIndex = 70
        Me.but69.Tag = "69"
        Me.but69.UseVisualStyleBackColor = True
        '
        'butEscape
        '
        Me.butEscape.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butEscape.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butEscape.Location = New System.Drawing.Point(9, 49)
        Me.butEscape.Margin = New System.Windows.Forms.Padding(0)
        Me.butEscape.Name = "butEscape"
        Me.butEscape.Size = New System.Drawing.Size(40, 40)
        Me.butEscape.TabIndex = 1
        Me.butEscape.Tag = "0"
        Me.butEscape.Text = "Esc"
        Me.butEscape.UseVisualStyleBackColor = True
        '
        'but1
        '
        Me.but1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but1.Enabled = False
        Me.but1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but1.Location = New System.Drawing.Point(49, 49)
        Me.but1.Margin = New System.Windows.Forms.Padding(0)
        Me.but1.Name = "but1"
        Me.but1.Size = New System.Drawing.Size(40, 40)
        Me.but1.TabIndex = 2
        Me.but1.Tag = "1"
        Me.but1.Text = "F1"
        Me.but1.UseVisualStyleBackColor = True
        '
        'but2
        '
        Me.but2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but2.Enabled = False
        Me.but2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but2.Location = New System.Drawing.Point(89, 49)
        Me.but2.Margin = New System.Windows.Forms.Padding(0)
        Me.but2.Name = "but2"
        Me.but2.Size = New System.Drawing.Size(40, 40)
        Me.but2.TabIndex = 3
        Me.but2.Tag = "2"
        Me.but2.Text = "F2"
        Me.but2.UseVisualStyleBackColor = True
        '
        'but3
        '
        Me.but3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but3.Enabled = False
        Me.but3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but3.Location = New System.Drawing.Point(129, 49)
        Me.but3.Margin = New System.Windows.Forms.Padding(0)
        Me.but3.Name = "but3"
        Me.but3.Size = New System.Drawing.Size(40, 40)
        Me.but3.TabIndex = 4
        Me.but3.Tag = "3"
        Me.but3.Text = "F3"
        Me.but3.UseVisualStyleBackColor = True
        '
        'but4
        '
        Me.but4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but4.Enabled = False
        Me.but4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but4.Location = New System.Drawing.Point(169, 49)
        Me.but4.Margin = New System.Windows.Forms.Padding(0)
        Me.but4.Name = "but4"
        Me.but4.Size = New System.Drawing.Size(40, 40)
        Me.but4.TabIndex = 5
        Me.but4.Tag = "4"
        Me.but4.Text = "F4"
        Me.but4.UseVisualStyleBackColor = True
        '
        'but5
        '
        Me.but5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but5.Enabled = False
        Me.but5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but5.Location = New System.Drawing.Point(209, 49)
        Me.but5.Margin = New System.Windows.Forms.Padding(0)
        Me.but5.Name = "but5"
        Me.but5.Size = New System.Drawing.Size(40, 40)
        Me.but5.TabIndex = 6
        Me.but5.Tag = "5"
        Me.but5.Text = "F5"
        Me.but5.UseVisualStyleBackColor = True
        '
        'but6
        '
        Me.but6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but6.Enabled = False
        Me.but6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but6.Location = New System.Drawing.Point(249, 49)
        Me.but6.Margin = New System.Windows.Forms.Padding(0)
        Me.but6.Name = "but6"
        Me.but6.Size = New System.Drawing.Size(40, 40)
        Me.but6.TabIndex = 7
        Me.but6.Tag = "6"
        Me.but6.Text = "F6"
        Me.but6.UseVisualStyleBackColor = True
        '
        'but7
        '
        Me.but7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but7.Enabled = False
        Me.but7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but7.Location = New System.Drawing.Point(289, 49)
        Me.but7.Margin = New System.Windows.Forms.Padding(0)
        Me.but7.Name = "but7"
        Me.but7.Size = New System.Drawing.Size(40, 40)
        Me.but7.TabIndex = 8
        Me.but7.Tag = "7"
        Me.but7.Text = "F7"
        Me.but7.UseVisualStyleBackColor = True
        '
        'but8
        '
        Me.but8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but8.Enabled = False
        Me.but8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but8.Location = New System.Drawing.Point(329, 49)
        Me.but8.Margin = New System.Windows.Forms.Padding(0)
        Me.but8.Name = "but8"
        Me.but8.Size = New System.Drawing.Size(40, 40)
        Me.but8.TabIndex = 9
        Me.but8.Tag = "8"
        Me.but8.Text = "F8"
        Me.but8.UseVisualStyleBackColor = True
        '
        'but9
        '
        Me.but9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but9.Enabled = False
        Me.but9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but9.Location = New System.Drawing.Point(369, 49)
        Me.but9.Margin = New System.Windows.Forms.Padding(0)
        Me.but9.Name = "but9"
        Me.but9.Size = New System.Drawing.Size(40, 40)
        Me.but9.TabIndex = 10
        Me.but9.Tag = "9"
        Me.but9.Text = "F9"
        Me.but9.UseVisualStyleBackColor = True
        '
        'but10
        '
        Me.but10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but10.Enabled = False
        Me.but10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but10.Location = New System.Drawing.Point(409, 49)
        Me.but10.Margin = New System.Windows.Forms.Padding(0)
        Me.but10.Name = "but10"
        Me.but10.Size = New System.Drawing.Size(40, 40)
        Me.but10.TabIndex = 11
        Me.but10.Tag = "10"
        Me.but10.Text = "F10"
        Me.but10.UseVisualStyleBackColor = True
        '
        'but11
        '
        Me.but11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but11.Enabled = False
        Me.but11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but11.Location = New System.Drawing.Point(449, 49)
        Me.but11.Margin = New System.Windows.Forms.Padding(0)
        Me.but11.Name = "but11"
        Me.but11.Size = New System.Drawing.Size(40, 40)
        Me.but11.TabIndex = 12
        Me.but11.Tag = "11"
        Me.but11.Text = "F11"
        Me.but11.UseVisualStyleBackColor = True
        '
        'but12
        '
        Me.but12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but12.Enabled = False
        Me.but12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but12.Location = New System.Drawing.Point(489, 49)
        Me.but12.Margin = New System.Windows.Forms.Padding(0)
        Me.but12.Name = "but12"
        Me.but12.Size = New System.Drawing.Size(40, 40)
        Me.but12.TabIndex = 13
        Me.but12.Tag = "12"
        Me.but12.Text = "F12"
        Me.but12.UseVisualStyleBackColor = True
        '
        'but13
        '
        Me.but13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but13.Enabled = False
        Me.but13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but13.Location = New System.Drawing.Point(529, 49)
        Me.but13.Margin = New System.Windows.Forms.Padding(0)
        Me.but13.Name = "but13"
        Me.but13.Size = New System.Drawing.Size(40, 40)
        Me.but13.TabIndex = 14
        Me.but13.Tag = "13"
        Me.but13.Text = "PrtSc"
        Me.but13.UseVisualStyleBackColor = True
        '
        'butDelete
        '
        Me.butDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDelete.Location = New System.Drawing.Point(569, 49)
        Me.butDelete.Margin = New System.Windows.Forms.Padding(0)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(40, 40)
        Me.butDelete.TabIndex = 15
        Me.butDelete.Tag = "14"
        Me.butDelete.Text = "Del"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'but76
        '
        Me.but76.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.but76.Enabled = False
        Me.but76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.but76.Location = New System.Drawing.Point(621, 89)
        Me.but76.Margin = New System.Windows.Forms.Padding(0)
        Me.but76.Name = "but76"
        Me.but76.Size = New System.Drawing.Size(40, 40)
        Me.but76.TabIndex = 77
        Me.but76.Tag = "76"
        Me.but76.Text = "Num Lock"
        Me.but76.UseVisualStyleBackColor = True
        '
        'txtText
        '
        Me.txtText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtText.Location = New System.Drawing.Point(9, 9)
        Me.txtText.Margin = New System.Windows.Forms.Padding(0)
        Me.txtText.Name = "txtText"
        Me.txtText.Size = New System.Drawing.Size(772, 29)
        Me.txtText.TabIndex = 0
        '
        'lblPrompt
        '
        Me.lblPrompt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPrompt.Location = New System.Drawing.Point(12, 9)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(766, 29)
        Me.lblPrompt.TabIndex = 94
        '
        'frmKeypadAlpha
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(790, 298)
        Me.Controls.Add(Me.txtText)
        Me.Controls.Add(Me.chkRShift)
        Me.Controls.Add(Me.chkLShift)
        Me.Controls.Add(Me.chkCaps)
        Me.Controls.Add(Me.but92)
        Me.Controls.Add(Me.but91)
        Me.Controls.Add(Me.butEnter2)
        Me.Controls.Add(Me.but89)
        Me.Controls.Add(Me.but88)
        Me.Controls.Add(Me.but87)
        Me.Controls.Add(Me.but86)
        Me.Controls.Add(Me.but85)
        Me.Controls.Add(Me.but84)
        Me.Controls.Add(Me.but83)
        Me.Controls.Add(Me.but82)
        Me.Controls.Add(Me.but81)
        Me.Controls.Add(Me.but80)
        Me.Controls.Add(Me.but79)
        Me.Controls.Add(Me.but78)
        Me.Controls.Add(Me.but77)
        Me.Controls.Add(Me.but76)
        Me.Controls.Add(Me.butDelete)
        Me.Controls.Add(Me.but13)
        Me.Controls.Add(Me.but12)
        Me.Controls.Add(Me.but11)
        Me.Controls.Add(Me.but10)
        Me.Controls.Add(Me.but9)
        Me.Controls.Add(Me.but8)
        Me.Controls.Add(Me.but7)
        Me.Controls.Add(Me.but6)
        Me.Controls.Add(Me.but5)
        Me.Controls.Add(Me.but4)
        Me.Controls.Add(Me.but3)
        Me.Controls.Add(Me.but2)
        Me.Controls.Add(Me.but1)
        Me.Controls.Add(Me.but75)
        Me.Controls.Add(Me.but74)
        Me.Controls.Add(Me.but73)
        Me.Controls.Add(Me.but72)
        Me.Controls.Add(Me.but69)
        Me.Controls.Add(Me.but70)
        Me.Controls.Add(Me.but71)
        Me.Controls.Add(Me.but66)
        Me.Controls.Add(Me.but65)
        Me.Controls.Add(Me.but64)
        Me.Controls.Add(Me.but63)
        Me.Controls.Add(Me.but62)
        Me.Controls.Add(Me.but61)
        Me.Controls.Add(Me.but60)
        Me.Controls.Add(Me.but59)
        Me.Controls.Add(Me.but58)
        Me.Controls.Add(Me.but57)
        Me.Controls.Add(Me.butEnter)
        Me.Controls.Add(Me.but54)
        Me.Controls.Add(Me.but53)
        Me.Controls.Add(Me.but52)
        Me.Controls.Add(Me.but51)
        Me.Controls.Add(Me.but50)
        Me.Controls.Add(Me.but49)
        Me.Controls.Add(Me.but48)
        Me.Controls.Add(Me.but47)
        Me.Controls.Add(Me.but46)
        Me.Controls.Add(Me.but45)
        Me.Controls.Add(Me.but44)
        Me.Controls.Add(Me.but42)
        Me.Controls.Add(Me.but41)
        Me.Controls.Add(Me.but40)
        Me.Controls.Add(Me.but39)
        Me.Controls.Add(Me.but38)
        Me.Controls.Add(Me.but37)
        Me.Controls.Add(Me.but36)
        Me.Controls.Add(Me.but35)
        Me.Controls.Add(Me.but34)
        Me.Controls.Add(Me.but33)
        Me.Controls.Add(Me.but32)
        Me.Controls.Add(Me.but31)
        Me.Controls.Add(Me.but30)
        Me.Controls.Add(Me.butBackspace)
        Me.Controls.Add(Me.but27)
        Me.Controls.Add(Me.but26)
        Me.Controls.Add(Me.but25)
        Me.Controls.Add(Me.but24)
        Me.Controls.Add(Me.but23)
        Me.Controls.Add(Me.but22)
        Me.Controls.Add(Me.but21)
        Me.Controls.Add(Me.but20)
        Me.Controls.Add(Me.but19)
        Me.Controls.Add(Me.but18)
        Me.Controls.Add(Me.but17)
        Me.Controls.Add(Me.but16)
        Me.Controls.Add(Me.but68)
        Me.Controls.Add(Me.butTab)
        Me.Controls.Add(Me.but15)
        Me.Controls.Add(Me.butEscape)
        Me.Controls.Add(Me.lblPrompt)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeypadAlpha"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Keyboard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
