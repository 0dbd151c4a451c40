Namespace VideoConverter
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolButton1 = New System.Windows.Forms.ToolStripButton
        Me.btn_stop = New System.Windows.Forms.ToolStripButton
        Me.btn_showlog = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_preference = New System.Windows.Forms.ToolStripButton
        Me.MenuItem01 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem28 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem29 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem31 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem32 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem33 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator4 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem39 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem40 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem41 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem42 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem43 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem44 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem35 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem36 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem37 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem38 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator6 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem27 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator5 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem45 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem46 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem47 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem48 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator8 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem02 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem03 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem04 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem05 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem06 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem07 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem08 = New System.Windows.Forms.ToolStripMenuItem
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem09 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_adv = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tss_dropdown = New System.Windows.Forms.ToolStripDropDownButton
        Me.stsm_d_save_profile = New System.Windows.Forms.ToolStripMenuItem
        Me.tss_s0 = New System.Windows.Forms.ToolStripSeparator
        Me.tss_status = New System.Windows.Forms.ToolStripStatusLabel
        Me.tss_filescount = New System.Windows.Forms.ToolStripStatusLabel
        Me.tss_percent = New System.Windows.Forms.ToolStripStatusLabel
        Me.main0 = New System.Windows.Forms.TableLayoutPanel
        Me.lsv_files = New System.Windows.Forms.ListView
        Me.lsv_c_index = New System.Windows.Forms.ColumnHeader
        Me.lsv_c_file = New System.Windows.Forms.ColumnHeader
        Me.lsv_c_duration = New System.Windows.Forms.ColumnHeader
        Me.lsv_c_size = New System.Windows.Forms.ColumnHeader
        Me.lsv_c_profile = New System.Windows.Forms.ColumnHeader
        Me.lsv_c_path = New System.Windows.Forms.ColumnHeader
        Me.lsv_c_jobstatus = New System.Windows.Forms.ColumnHeader
        Me.cms_lsv = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.lsvm_remove = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.lsvm_stop = New System.Windows.Forms.ToolStripMenuItem
        Me.imglist_lsv = New System.Windows.Forms.ImageList(Me._components)
        Me.panel_top = New System.Windows.Forms.TableLayoutPanel
        Me.timeline_panel = New System.Windows.Forms.TableLayoutPanel
        Me.panel_image = New System.Windows.Forms.PictureBox
        Me.panel_preview = New System.Windows.Forms.Panel
        Me.pbx_leftblack = New System.Windows.Forms.PictureBox
        Me.lb_duration = New System.Windows.Forms.Label
        Me.panel_middle = New System.Windows.Forms.Panel
        Me.tlp_target = New System.Windows.Forms.TableLayoutPanel
        Me.ckb_same_dir = New System.Windows.Forms.CheckBox
        Me.lb_target = New System.Windows.Forms.Label
        Me.panel_bottom = New System.Windows.Forms.TableLayoutPanel
        Me.tlp_process = New System.Windows.Forms.Panel
        Me.panel_process = New System.Windows.Forms.PictureBox
        Me.lb_jobprogress = New System.Windows.Forms.Label
        Me.tlp_misc = New System.Windows.Forms.TableLayoutPanel
        Me.lb_filename = New System.Windows.Forms.Label
        Me.txb_filename = New System.Windows.Forms.TextBox
        Me.btn_browse_target = New System.Windows.Forms.Button
        Me.btn_target_dir = New System.Windows.Forms.Button
        Me.tlp_profile = New System.Windows.Forms.TableLayoutPanel
        Me.lb_profile = New System.Windows.Forms.Label
        Me.cbb_profile = New System.Windows.Forms.ComboBox
        Me.btn_profile_option = New System.Windows.Forms.Button
        Me.ckb_shutdown = New System.Windows.Forms.CheckBox
        Me.img_main = New System.Windows.Forms.ImageList(Me._components)
        Me.dlg_loadvid = New System.Windows.Forms.OpenFileDialog
        Me.dlg_output = New System.Windows.Forms.FolderBrowserDialog
        Me.stsm_cms_saveprofile = New System.Windows.Forms.ToolStripMenuItem
        Me.tm_ShutDown = New System.Windows.Forms.Timer(Me._components)
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.main0.SuspendLayout()
        Me.cms_lsv.SuspendLayout()
        Me.panel_top.SuspendLayout()
        Me.timeline_panel.SuspendLayout()
        CType(Me.panel_image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_preview.SuspendLayout()
        CType(Me.pbx_leftblack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panel_middle.SuspendLayout()
        Me.tlp_target.SuspendLayout()
        Me.panel_bottom.SuspendLayout()
        Me.tlp_process.SuspendLayout()
        CType(Me.panel_process, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp_misc.SuspendLayout()
        Me.tlp_profile.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(48, 48)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton1, Me.btn_stop, Me.btn_showlog, Me.ToolStripSeparator5, Me.btn_preference, Me.MenuItem01, Me.ToolStripSeparator6, Me.btn_adv})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 3, 1, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(757, 73)
        Me.ToolStrip1.TabIndex = 26
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolButton1
        '
        Me.ToolButton1.Image = CType(resources.GetObject("ToolButton1.Image"), System.Drawing.Image)
        Me.ToolButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton1.Name = "ToolButton1"
        Me.ToolButton1.Size = New System.Drawing.Size(59, 67)
        Me.ToolButton1.Text = "Start"
        Me.ToolButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolButton1.ToolTipText = "Start Queued Jobs"
        '
        'btn_stop
        '
        Me.btn_stop.Image = CType(resources.GetObject("btn_stop.Image"), System.Drawing.Image)
        Me.btn_stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_stop.Name = "btn_stop"
        Me.btn_stop.Size = New System.Drawing.Size(53, 67)
        Me.btn_stop.Text = "Stop"
        Me.btn_stop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_showlog
        '
        Me.btn_showlog.Enabled = False
        Me.btn_showlog.Image = CType(resources.GetObject("btn_showlog.Image"), System.Drawing.Image)
        Me.btn_showlog.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_showlog.Name = "btn_showlog"
        Me.btn_showlog.Size = New System.Drawing.Size(52, 67)
        Me.btn_showlog.Text = "Logs"
        Me.btn_showlog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_showlog.ToolTipText = "Logs"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 70)
        '
        'btn_preference
        '
        Me.btn_preference.Image = CType(resources.GetObject("btn_preference.Image"), System.Drawing.Image)
        Me.btn_preference.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_preference.Name = "btn_preference"
        Me.btn_preference.Size = New System.Drawing.Size(52, 67)
        Me.btn_preference.Text = "Settings"
        Me.btn_preference.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MenuItem01
        '
        Me.MenuItem01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem28, Me.MenuItem39, Me.MenuItem34, Me.Separator7, Me.MenuItem18, Me.MenuItem25, Me.Separator5, Me.MenuItem45, Me.Separator8, Me.MenuItem02, Me.MenuItem10, Me.MenuItem14})
        Me.MenuItem01.Image = CType(resources.GetObject("MenuItem01.Image"), System.Drawing.Image)
        Me.MenuItem01.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.MenuItem01.Name = "MenuItem01"
        Me.MenuItem01.Size = New System.Drawing.Size(60, 69)
        Me.MenuItem01.Text = "File"
        Me.MenuItem01.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MenuItem28
        '
        Me.MenuItem28.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem30, Me.MenuItem29, Me.MenuItem31, Me.MenuItem32, Me.MenuItem33, Me.Separator4})
        Me.MenuItem28.Image = CType(resources.GetObject("MenuItem28.Image"), System.Drawing.Image)
        Me.MenuItem28.Name = "MenuItem28"
        Me.MenuItem28.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem28.Text = "Open"
        '
        'MenuItem30
        '
        Me.MenuItem30.Image = CType(resources.GetObject("MenuItem30.Image"), System.Drawing.Image)
        Me.MenuItem30.Name = "MenuItem30"
        Me.MenuItem30.Size = New System.Drawing.Size(161, 22)
        Me.MenuItem30.Text = "Open Files"
        '
        'MenuItem29
        '
        Me.MenuItem29.Image = CType(resources.GetObject("MenuItem29.Image"), System.Drawing.Image)
        Me.MenuItem29.Name = "MenuItem29"
        Me.MenuItem29.Size = New System.Drawing.Size(161, 22)
        Me.MenuItem29.Text = "Open Folder"
        '
        'MenuItem31
        '
        Me.MenuItem31.Image = CType(resources.GetObject("MenuItem31.Image"), System.Drawing.Image)
        Me.MenuItem31.Name = "MenuItem31"
        Me.MenuItem31.Size = New System.Drawing.Size(161, 22)
        Me.MenuItem31.Text = "Recent Files"
        '
        'MenuItem32
        '
        Me.MenuItem32.Image = CType(resources.GetObject("MenuItem32.Image"), System.Drawing.Image)
        Me.MenuItem32.Name = "MenuItem32"
        Me.MenuItem32.Size = New System.Drawing.Size(161, 22)
        Me.MenuItem32.Text = "Recent Folders"
        '
        'MenuItem33
        '
        Me.MenuItem33.Image = CType(resources.GetObject("MenuItem33.Image"), System.Drawing.Image)
        Me.MenuItem33.Name = "MenuItem33"
        Me.MenuItem33.Size = New System.Drawing.Size(161, 22)
        Me.MenuItem33.Text = "Clear Recent"
        '
        'Separator4
        '
        Me.Separator4.Name = "Separator4"
        Me.Separator4.Size = New System.Drawing.Size(158, 6)
        '
        'MenuItem39
        '
        Me.MenuItem39.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem40, Me.MenuItem41, Me.MenuItem42, Me.MenuItem43, Me.MenuItem44})
        Me.MenuItem39.Image = CType(resources.GetObject("MenuItem39.Image"), System.Drawing.Image)
        Me.MenuItem39.Name = "MenuItem39"
        Me.MenuItem39.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem39.Text = "Default Priority"
        '
        'MenuItem40
        '
        Me.MenuItem40.Image = CType(resources.GetObject("MenuItem40.Image"), System.Drawing.Image)
        Me.MenuItem40.Name = "MenuItem40"
        Me.MenuItem40.Size = New System.Drawing.Size(171, 22)
        Me.MenuItem40.Text = "High"
        '
        'MenuItem41
        '
        Me.MenuItem41.Image = CType(resources.GetObject("MenuItem41.Image"), System.Drawing.Image)
        Me.MenuItem41.Name = "MenuItem41"
        Me.MenuItem41.Size = New System.Drawing.Size(171, 22)
        Me.MenuItem41.Text = "Above Normal"
        '
        'MenuItem42
        '
        Me.MenuItem42.Image = CType(resources.GetObject("MenuItem42.Image"), System.Drawing.Image)
        Me.MenuItem42.Name = "MenuItem42"
        Me.MenuItem42.Size = New System.Drawing.Size(171, 22)
        Me.MenuItem42.Text = "Normal"
        '
        'MenuItem43
        '
        Me.MenuItem43.Image = CType(resources.GetObject("MenuItem43.Image"), System.Drawing.Image)
        Me.MenuItem43.Name = "MenuItem43"
        Me.MenuItem43.Size = New System.Drawing.Size(171, 22)
        Me.MenuItem43.Text = "Below Normal"
        '
        'MenuItem44
        '
        Me.MenuItem44.Image = CType(resources.GetObject("MenuItem44.Image"), System.Drawing.Image)
        Me.MenuItem44.Name = "MenuItem44"
        Me.MenuItem44.Size = New System.Drawing.Size(171, 22)
        Me.MenuItem44.Text = "Low"
        '
        'MenuItem34
        '
        Me.MenuItem34.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem35, Me.MenuItem36, Me.MenuItem37})
        Me.MenuItem34.Image = CType(resources.GetObject("MenuItem34.Image"), System.Drawing.Image)
        Me.MenuItem34.Name = "MenuItem34"
        Me.MenuItem34.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem34.Text = "Settings"
        '
        'MenuItem35
        '
        Me.MenuItem35.Image = CType(resources.GetObject("MenuItem35.Image"), System.Drawing.Image)
        Me.MenuItem35.Name = "MenuItem35"
        Me.MenuItem35.Size = New System.Drawing.Size(189, 22)
        Me.MenuItem35.Text = "Save Setting"
        '
        'MenuItem36
        '
        Me.MenuItem36.Image = CType(resources.GetObject("MenuItem36.Image"), System.Drawing.Image)
        Me.MenuItem36.Name = "MenuItem36"
        Me.MenuItem36.Size = New System.Drawing.Size(189, 22)
        Me.MenuItem36.Text = "Load Setting"
        '
        'MenuItem37
        '
        Me.MenuItem37.Image = CType(resources.GetObject("MenuItem37.Image"), System.Drawing.Image)
        Me.MenuItem37.Name = "MenuItem37"
        Me.MenuItem37.Size = New System.Drawing.Size(189, 22)
        Me.MenuItem37.Text = "Reset Setting"
        '
        'Separator7
        '
        Me.Separator7.Name = "Separator7"
        Me.Separator7.Size = New System.Drawing.Size(182, 6)
        '
        'MenuItem18
        '
        Me.MenuItem18.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem19, Me.MenuItem20, Me.Separator3, Me.MenuItem21, Me.MenuItem38, Me.Separator6, Me.MenuItem22, Me.MenuItem23, Me.MenuItem24})
        Me.MenuItem18.Image = CType(resources.GetObject("MenuItem18.Image"), System.Drawing.Image)
        Me.MenuItem18.Name = "MenuItem18"
        Me.MenuItem18.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem18.Text = "Extra"
        '
        'MenuItem19
        '
        Me.MenuItem19.Image = CType(resources.GetObject("MenuItem19.Image"), System.Drawing.Image)
        Me.MenuItem19.Name = "MenuItem19"
        Me.MenuItem19.Size = New System.Drawing.Size(190, 22)
        Me.MenuItem19.Text = "Install Shortcut"
        '
        'MenuItem20
        '
        Me.MenuItem20.Image = CType(resources.GetObject("MenuItem20.Image"), System.Drawing.Image)
        Me.MenuItem20.Name = "MenuItem20"
        Me.MenuItem20.Size = New System.Drawing.Size(190, 22)
        Me.MenuItem20.Text = "Check Newest"
        '
        'Separator3
        '
        Me.Separator3.Name = "Separator3"
        Me.Separator3.Size = New System.Drawing.Size(187, 6)
        '
        'MenuItem21
        '
        Me.MenuItem21.Image = CType(resources.GetObject("MenuItem21.Image"), System.Drawing.Image)
        Me.MenuItem21.Name = "MenuItem21"
        Me.MenuItem21.Size = New System.Drawing.Size(190, 22)
        Me.MenuItem21.Text = "Save Log File"
        '
        'MenuItem38
        '
        Me.MenuItem38.Image = CType(resources.GetObject("MenuItem38.Image"), System.Drawing.Image)
        Me.MenuItem38.Name = "MenuItem38"
        Me.MenuItem38.Size = New System.Drawing.Size(190, 22)
        Me.MenuItem38.Text = "Clear Log"
        '
        'Separator6
        '
        Me.Separator6.Name = "Separator6"
        Me.Separator6.Size = New System.Drawing.Size(187, 6)
        '
        'MenuItem22
        '
        Me.MenuItem22.Image = CType(resources.GetObject("MenuItem22.Image"), System.Drawing.Image)
        Me.MenuItem22.Name = "MenuItem22"
        Me.MenuItem22.Size = New System.Drawing.Size(190, 22)
        Me.MenuItem22.Text = "Change Language"
        '
        'MenuItem23
        '
        Me.MenuItem23.Image = CType(resources.GetObject("MenuItem23.Image"), System.Drawing.Image)
        Me.MenuItem23.Name = "MenuItem23"
        Me.MenuItem23.Size = New System.Drawing.Size(190, 22)
        Me.MenuItem23.Text = "Prep Downloads"
        '
        'MenuItem24
        '
        Me.MenuItem24.Image = CType(resources.GetObject("MenuItem24.Image"), System.Drawing.Image)
        Me.MenuItem24.Name = "MenuItem24"
        Me.MenuItem24.Size = New System.Drawing.Size(190, 22)
        Me.MenuItem24.Text = "Beep"
        '
        'MenuItem25
        '
        Me.MenuItem25.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem26, Me.MenuItem27})
        Me.MenuItem25.Image = CType(resources.GetObject("MenuItem25.Image"), System.Drawing.Image)
        Me.MenuItem25.Name = "MenuItem25"
        Me.MenuItem25.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem25.Text = "Extras"
        '
        'MenuItem26
        '
        Me.MenuItem26.Image = CType(resources.GetObject("MenuItem26.Image"), System.Drawing.Image)
        Me.MenuItem26.Name = "MenuItem26"
        Me.MenuItem26.Size = New System.Drawing.Size(211, 22)
        Me.MenuItem26.Text = "Time Shutown"
        '
        'MenuItem27
        '
        Me.MenuItem27.Image = CType(resources.GetObject("MenuItem27.Image"), System.Drawing.Image)
        Me.MenuItem27.Name = "MenuItem27"
        Me.MenuItem27.Size = New System.Drawing.Size(211, 22)
        Me.MenuItem27.Text = "Shutdown When Done"
        '
        'Separator5
        '
        Me.Separator5.Name = "Separator5"
        Me.Separator5.Size = New System.Drawing.Size(182, 6)
        '
        'MenuItem45
        '
        Me.MenuItem45.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem46, Me.MenuItem47, Me.MenuItem48})
        Me.MenuItem45.Image = CType(resources.GetObject("MenuItem45.Image"), System.Drawing.Image)
        Me.MenuItem45.Name = "MenuItem45"
        Me.MenuItem45.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem45.Text = "View"
        '
        'MenuItem46
        '
        Me.MenuItem46.Image = CType(resources.GetObject("MenuItem46.Image"), System.Drawing.Image)
        Me.MenuItem46.Name = "MenuItem46"
        Me.MenuItem46.Size = New System.Drawing.Size(156, 22)
        Me.MenuItem46.Text = "Toolbar"
        '
        'MenuItem47
        '
        Me.MenuItem47.Image = CType(resources.GetObject("MenuItem47.Image"), System.Drawing.Image)
        Me.MenuItem47.Name = "MenuItem47"
        Me.MenuItem47.Size = New System.Drawing.Size(156, 22)
        Me.MenuItem47.Text = "Status Bar"
        '
        'MenuItem48
        '
        Me.MenuItem48.Image = CType(resources.GetObject("MenuItem48.Image"), System.Drawing.Image)
        Me.MenuItem48.Name = "MenuItem48"
        Me.MenuItem48.Size = New System.Drawing.Size(156, 22)
        Me.MenuItem48.Text = "Preview Panel"
        '
        'Separator8
        '
        Me.Separator8.Name = "Separator8"
        Me.Separator8.Size = New System.Drawing.Size(182, 6)
        '
        'MenuItem02
        '
        Me.MenuItem02.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem03, Me.MenuItem04, Me.MenuItem05, Me.Separator1, Me.MenuItem06, Me.MenuItem07, Me.MenuItem08, Me.Separator2, Me.MenuItem09})
        Me.MenuItem02.Image = CType(resources.GetObject("MenuItem02.Image"), System.Drawing.Image)
        Me.MenuItem02.Name = "MenuItem02"
        Me.MenuItem02.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem02.Text = "Queue"
        '
        'MenuItem03
        '
        Me.MenuItem03.Image = CType(resources.GetObject("MenuItem03.Image"), System.Drawing.Image)
        Me.MenuItem03.Name = "MenuItem03"
        Me.MenuItem03.Size = New System.Drawing.Size(227, 22)
        Me.MenuItem03.Text = "Move Up"
        '
        'MenuItem04
        '
        Me.MenuItem04.Image = CType(resources.GetObject("MenuItem04.Image"), System.Drawing.Image)
        Me.MenuItem04.Name = "MenuItem04"
        Me.MenuItem04.Size = New System.Drawing.Size(227, 22)
        Me.MenuItem04.Text = "Move Down"
        '
        'MenuItem05
        '
        Me.MenuItem05.Image = CType(resources.GetObject("MenuItem05.Image"), System.Drawing.Image)
        Me.MenuItem05.Name = "MenuItem05"
        Me.MenuItem05.Size = New System.Drawing.Size(227, 22)
        Me.MenuItem05.Text = "Remove Selected"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(224, 6)
        '
        'MenuItem06
        '
        Me.MenuItem06.Image = CType(resources.GetObject("MenuItem06.Image"), System.Drawing.Image)
        Me.MenuItem06.Name = "MenuItem06"
        Me.MenuItem06.Size = New System.Drawing.Size(227, 22)
        Me.MenuItem06.Text = "Start Selected"
        '
        'MenuItem07
        '
        Me.MenuItem07.Image = CType(resources.GetObject("MenuItem07.Image"), System.Drawing.Image)
        Me.MenuItem07.Name = "MenuItem07"
        Me.MenuItem07.Size = New System.Drawing.Size(227, 22)
        Me.MenuItem07.Text = "Stop Selected"
        '
        'MenuItem08
        '
        Me.MenuItem08.Image = CType(resources.GetObject("MenuItem08.Image"), System.Drawing.Image)
        Me.MenuItem08.Name = "MenuItem08"
        Me.MenuItem08.Size = New System.Drawing.Size(227, 22)
        Me.MenuItem08.Text = "Play Source"
        '
        'Separator2
        '
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Size = New System.Drawing.Size(224, 6)
        '
        'MenuItem09
        '
        Me.MenuItem09.Image = CType(resources.GetObject("MenuItem09.Image"), System.Drawing.Image)
        Me.MenuItem09.Name = "MenuItem09"
        Me.MenuItem09.Size = New System.Drawing.Size(227, 22)
        Me.MenuItem09.Text = "File Information"
        '
        'MenuItem10
        '
        Me.MenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem11, Me.MenuItem12, Me.MenuItem13})
        Me.MenuItem10.Image = CType(resources.GetObject("MenuItem10.Image"), System.Drawing.Image)
        Me.MenuItem10.Name = "MenuItem10"
        Me.MenuItem10.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem10.Text = "Help"
        '
        'MenuItem11
        '
        Me.MenuItem11.Image = CType(resources.GetObject("MenuItem11.Image"), System.Drawing.Image)
        Me.MenuItem11.Name = "MenuItem11"
        Me.MenuItem11.Size = New System.Drawing.Size(146, 22)
        Me.MenuItem11.Text = "Docs"
        '
        'MenuItem12
        '
        Me.MenuItem12.Image = CType(resources.GetObject("MenuItem12.Image"), System.Drawing.Image)
        Me.MenuItem12.Name = "MenuItem12"
        Me.MenuItem12.Size = New System.Drawing.Size(146, 22)
        Me.MenuItem12.Text = "Check Update"
        '
        'MenuItem13
        '
        Me.MenuItem13.Image = CType(resources.GetObject("MenuItem13.Image"), System.Drawing.Image)
        Me.MenuItem13.Name = "MenuItem13"
        Me.MenuItem13.Size = New System.Drawing.Size(146, 22)
        Me.MenuItem13.Text = "About"
        '
        'MenuItem14
        '
        Me.MenuItem14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem15, Me.MenuItem16, Me.MenuItem17})
        Me.MenuItem14.Image = CType(resources.GetObject("MenuItem14.Image"), System.Drawing.Image)
        Me.MenuItem14.Name = "MenuItem14"
        Me.MenuItem14.Size = New System.Drawing.Size(185, 22)
        Me.MenuItem14.Text = "Options"
        '
        'MenuItem15
        '
        Me.MenuItem15.Image = CType(resources.GetObject("MenuItem15.Image"), System.Drawing.Image)
        Me.MenuItem15.Name = "MenuItem15"
        Me.MenuItem15.Size = New System.Drawing.Size(194, 22)
        Me.MenuItem15.Text = "Same Dir"
        '
        'MenuItem16
        '
        Me.MenuItem16.Image = CType(resources.GetObject("MenuItem16.Image"), System.Drawing.Image)
        Me.MenuItem16.Name = "MenuItem16"
        Me.MenuItem16.Size = New System.Drawing.Size(194, 22)
        Me.MenuItem16.Text = "Target Directory"
        '
        'MenuItem17
        '
        Me.MenuItem17.Image = CType(resources.GetObject("MenuItem17.Image"), System.Drawing.Image)
        Me.MenuItem17.Name = "MenuItem17"
        Me.MenuItem17.Size = New System.Drawing.Size(194, 22)
        Me.MenuItem17.Text = "Language"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 70)
        '
        'btn_adv
        '
        Me.btn_adv.Image = CType(resources.GetObject("btn_adv.Image"), System.Drawing.Image)
        Me.btn_adv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_adv.Name = "btn_adv"
        Me.btn_adv.Size = New System.Drawing.Size(52, 67)
        Me.btn_adv.Text = "Advance"
        Me.btn_adv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_adv.ToolTipText = "Advance"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tss_dropdown, Me.tss_status, Me.tss_filescount, Me.tss_percent})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 489)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(757, 22)
        Me.StatusStrip1.TabIndex = 27
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tss_dropdown
        '
        Me.tss_dropdown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stsm_d_save_profile, Me.tss_s0})
        Me.tss_dropdown.Image = CType(resources.GetObject("tss_dropdown.Image"), System.Drawing.Image)
        Me.tss_dropdown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tss_dropdown.Name = "tss_dropdown"
        Me.tss_dropdown.Size = New System.Drawing.Size(74, 20)
        Me.tss_dropdown.Text = "Profiles"
        '
        'stsm_d_save_profile
        '
        Me.stsm_d_save_profile.Name = "stsm_d_save_profile"
        Me.stsm_d_save_profile.Size = New System.Drawing.Size(138, 22)
        Me.stsm_d_save_profile.Text = "Save Profile"
        '
        'tss_s0
        '
        Me.tss_s0.Name = "tss_s0"
        Me.tss_s0.Size = New System.Drawing.Size(135, 6)
        '
        'tss_status
        '
        Me.tss_status.Name = "tss_status"
        Me.tss_status.Size = New System.Drawing.Size(10, 17)
        Me.tss_status.Text = "0"
        '
        'tss_filescount
        '
        Me.tss_filescount.Name = "tss_filescount"
        Me.tss_filescount.Size = New System.Drawing.Size(161, 17)
        Me.tss_filescount.Text = "VideoConverter"
        '
        'tss_percent
        '
        Me.tss_percent.Name = "tss_percent"
        Me.tss_percent.Size = New System.Drawing.Size(0, 17)
        '
        'main0
        '
        Me.main0.BackColor = System.Drawing.SystemColors.Control
        Me.main0.ColumnCount = 1
        Me.main0.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.main0.Controls.Add(Me.lsv_files, 0, 0)
        Me.main0.Controls.Add(Me.panel_top, 0, 1)
        Me.main0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.main0.Location = New System.Drawing.Point(0, 73)
        Me.main0.Name = "main0"
        Me.main0.RowCount = 2
        Me.main0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.main0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.main0.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.main0.Size = New System.Drawing.Size(757, 416)
        Me.main0.TabIndex = 28
        '
        'lsv_files
        '
        Me.lsv_files.AllowDrop = True
        Me.lsv_files.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lsv_c_index, Me.lsv_c_file, Me.lsv_c_duration, Me.lsv_c_size, Me.lsv_c_profile, Me.lsv_c_path, Me.lsv_c_jobstatus})
        Me.lsv_files.ContextMenuStrip = Me.cms_lsv
        Me.lsv_files.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsv_files.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsv_files.FullRowSelect = True
        Me.lsv_files.GridLines = True
        Me.lsv_files.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsv_files.HideSelection = False
        Me.lsv_files.Location = New System.Drawing.Point(0, 0)
        Me.lsv_files.Margin = New System.Windows.Forms.Padding(0)
        Me.lsv_files.Name = "lsv_files"
        Me.lsv_files.Size = New System.Drawing.Size(757, 250)
        Me.lsv_files.SmallImageList = Me.imglist_lsv
        Me.lsv_files.TabIndex = 21
        Me.lsv_files.UseCompatibleStateImageBehavior = False
        Me.lsv_files.View = System.Windows.Forms.View.Details
        '
        'lsv_c_index
        '
        Me.lsv_c_index.Text = ""
        Me.lsv_c_index.Width = 20
        '
        'lsv_c_file
        '
        Me.lsv_c_file.Text = "File"
        Me.lsv_c_file.Width = 247
        '
        'lsv_c_duration
        '
        Me.lsv_c_duration.Text = "Duration"
        Me.lsv_c_duration.Width = 68
        '
        'lsv_c_size
        '
        Me.lsv_c_size.Text = "Size"
        Me.lsv_c_size.Width = 68
        '
        'lsv_c_profile
        '
        Me.lsv_c_profile.Text = "Profile"
        Me.lsv_c_profile.Width = 41
        '
        'lsv_c_path
        '
        Me.lsv_c_path.Text = "Path"
        Me.lsv_c_path.Width = 197
        '
        'lsv_c_jobstatus
        '
        Me.lsv_c_jobstatus.Text = "Status"
        Me.lsv_c_jobstatus.Width = 80
        '
        'cms_lsv
        '
        Me.cms_lsv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lsvm_remove, Me.ToolStripMenuItem16, Me.lsvm_stop})
        Me.cms_lsv.Name = "cms_lsv"
        Me.cms_lsv.Size = New System.Drawing.Size(236, 54)
        '
        'lsvm_remove
        '
        Me.lsvm_remove.Image = CType(resources.GetObject("lsvm_remove.Image"), System.Drawing.Image)
        Me.lsvm_remove.Name = "lsvm_remove"
        Me.lsvm_remove.Size = New System.Drawing.Size(235, 22)
        Me.lsvm_remove.Text = "Remove Items"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(232, 6)
        '
        'lsvm_stop
        '
        Me.lsvm_stop.Name = "lsvm_stop"
        Me.lsvm_stop.Size = New System.Drawing.Size(235, 22)
        Me.lsvm_stop.Text = "Stop Selected Item"
        '
        'imglist_lsv
        '
        Me.imglist_lsv.ImageStream = CType(resources.GetObject("imglist_lsv.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglist_lsv.TransparentColor = System.Drawing.Color.Transparent
        Me.imglist_lsv.Images.SetKeyName(0, "Loading.ico")
        Me.imglist_lsv.Images.SetKeyName(1, "Complete.ico")
        '
        'panel_top
        '
        Me.panel_top.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.panel_top.ColumnCount = 2
        Me.panel_top.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 214.0!))
        Me.panel_top.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panel_top.Controls.Add(Me.timeline_panel, 0, 0)
        Me.panel_top.Controls.Add(Me.panel_bottom, 1, 0)
        Me.panel_top.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_top.Location = New System.Drawing.Point(0, 250)
        Me.panel_top.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_top.Name = "panel_top"
        Me.panel_top.RowCount = 1
        Me.panel_top.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panel_top.Size = New System.Drawing.Size(757, 166)
        Me.panel_top.TabIndex = 22
        '
        'timeline_panel
        '
        Me.timeline_panel.ColumnCount = 1
        Me.timeline_panel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.timeline_panel.Controls.Add(Me.panel_image, 0, 1)
        Me.timeline_panel.Controls.Add(Me.panel_preview, 0, 0)
        Me.timeline_panel.Controls.Add(Me.panel_middle, 0, 2)
        Me.timeline_panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.timeline_panel.Location = New System.Drawing.Point(4, 4)
        Me.timeline_panel.Name = "timeline_panel"
        Me.timeline_panel.RowCount = 3
        Me.timeline_panel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.timeline_panel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.timeline_panel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.timeline_panel.Size = New System.Drawing.Size(208, 158)
        Me.timeline_panel.TabIndex = 33
        '
        'panel_image
        '
        Me.panel_image.BackColor = System.Drawing.Color.Black
        Me.panel_image.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_image.Location = New System.Drawing.Point(0, 21)
        Me.panel_image.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_image.Name = "panel_image"
        Me.panel_image.Size = New System.Drawing.Size(208, 119)
        Me.panel_image.TabIndex = 33
        Me.panel_image.TabStop = False
        '
        'panel_preview
        '
        Me.panel_preview.BackgroundImage = CType(resources.GetObject("panel_preview.BackgroundImage"), System.Drawing.Image)
        Me.panel_preview.Controls.Add(Me.pbx_leftblack)
        Me.panel_preview.Controls.Add(Me.lb_duration)
        Me.panel_preview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_preview.Location = New System.Drawing.Point(0, 0)
        Me.panel_preview.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_preview.Name = "panel_preview"
        Me.panel_preview.Size = New System.Drawing.Size(208, 21)
        Me.panel_preview.TabIndex = 27
        '
        'pbx_leftblack
        '
        Me.pbx_leftblack.BackColor = System.Drawing.Color.Transparent
        Me.pbx_leftblack.BackgroundImage = CType(resources.GetObject("pbx_leftblack.BackgroundImage"), System.Drawing.Image)
        Me.pbx_leftblack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pbx_leftblack.Location = New System.Drawing.Point(3, -1)
        Me.pbx_leftblack.Name = "pbx_leftblack"
        Me.pbx_leftblack.Size = New System.Drawing.Size(23, 21)
        Me.pbx_leftblack.TabIndex = 1
        Me.pbx_leftblack.TabStop = False
        '
        'lb_duration
        '
        Me.lb_duration.BackColor = System.Drawing.Color.Transparent
        Me.lb_duration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_duration.ForeColor = System.Drawing.Color.White
        Me.lb_duration.Location = New System.Drawing.Point(26, 4)
        Me.lb_duration.Margin = New System.Windows.Forms.Padding(0)
        Me.lb_duration.Name = "lb_duration"
        Me.lb_duration.Size = New System.Drawing.Size(180, 17)
        Me.lb_duration.TabIndex = 0
        Me.lb_duration.Text = "Presets Title"
        '
        'panel_middle
        '
        Me.panel_middle.Controls.Add(Me.tlp_target)
        Me.panel_middle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_middle.Location = New System.Drawing.Point(0, 140)
        Me.panel_middle.Margin = New System.Windows.Forms.Padding(0)
        Me.panel_middle.Name = "panel_middle"
        Me.panel_middle.Size = New System.Drawing.Size(208, 18)
        Me.panel_middle.TabIndex = 34
        '
        'tlp_target
        '
        Me.tlp_target.BackColor = System.Drawing.SystemColors.Control
        Me.tlp_target.BackgroundImage = ImageResources.GetBitmap08()
        Me.tlp_target.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlp_target.ColumnCount = 2
        Me.tlp_target.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.23188!))
        Me.tlp_target.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.76812!))
        Me.tlp_target.Controls.Add(Me.ckb_same_dir, 0, 0)
        Me.tlp_target.Controls.Add(Me.lb_target, 1, 0)
        Me.tlp_target.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_target.Location = New System.Drawing.Point(0, 0)
        Me.tlp_target.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp_target.Name = "tlp_target"
        Me.tlp_target.RowCount = 1
        Me.tlp_target.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_target.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_target.Size = New System.Drawing.Size(208, 18)
        Me.tlp_target.TabIndex = 35
        Me.tlp_target.Visible = False
        '
        'ckb_same_dir
        '
        Me.ckb_same_dir.BackColor = System.Drawing.Color.Transparent
        Me.ckb_same_dir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckb_same_dir.ForeColor = System.Drawing.Color.White
        Me.ckb_same_dir.Location = New System.Drawing.Point(2, 1)
        Me.ckb_same_dir.Margin = New System.Windows.Forms.Padding(2, 1, 0, 0)
        Me.ckb_same_dir.Name = "ckb_same_dir"
        Me.ckb_same_dir.Size = New System.Drawing.Size(73, 17)
        Me.ckb_same_dir.TabIndex = 35
        Me.ckb_same_dir.Text = "Same Dir"
        Me.ckb_same_dir.UseVisualStyleBackColor = False
        '
        'lb_target
        '
        Me.lb_target.AutoSize = True
        Me.lb_target.BackColor = System.Drawing.Color.Transparent
        Me.lb_target.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_target.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_target.ForeColor = System.Drawing.Color.White
        Me.lb_target.Location = New System.Drawing.Point(75, 2)
        Me.lb_target.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.lb_target.Name = "lb_target"
        Me.lb_target.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lb_target.Size = New System.Drawing.Size(133, 16)
        Me.lb_target.TabIndex = 36
        Me.lb_target.Text = "Target Directory"
        '
        'panel_bottom
        '
        Me.panel_bottom.BackColor = System.Drawing.Color.White
        Me.panel_bottom.ColumnCount = 1
        Me.panel_bottom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panel_bottom.Controls.Add(Me.tlp_process, 0, 0)
        Me.panel_bottom.Controls.Add(Me.tlp_misc, 0, 3)
        Me.panel_bottom.Controls.Add(Me.tlp_profile, 0, 1)
        Me.panel_bottom.Controls.Add(Me.ckb_shutdown, 0, 2)
        Me.panel_bottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel_bottom.Location = New System.Drawing.Point(219, 4)
        Me.panel_bottom.Name = "panel_bottom"
        Me.panel_bottom.RowCount = 4
        Me.panel_bottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.panel_bottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.panel_bottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.panel_bottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.panel_bottom.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.panel_bottom.Size = New System.Drawing.Size(534, 158)
        Me.panel_bottom.TabIndex = 31
        '
        'tlp_process
        '
        Me.tlp_process.BackgroundImage = CType(resources.GetObject("tlp_process.BackgroundImage"), System.Drawing.Image)
        Me.tlp_process.Controls.Add(Me.panel_process)
        Me.tlp_process.Controls.Add(Me.lb_jobprogress)
        Me.tlp_process.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_process.Location = New System.Drawing.Point(0, 0)
        Me.tlp_process.Margin = New System.Windows.Forms.Padding(0)
        Me.tlp_process.Name = "tlp_process"
        Me.tlp_process.Size = New System.Drawing.Size(534, 21)
        Me.tlp_process.TabIndex = 26
        '
        'panel_process
        '
        Me.panel_process.BackColor = System.Drawing.Color.Transparent
        Me.panel_process.BackgroundImage = CType(resources.GetObject("panel_process.BackgroundImage"), System.Drawing.Image)
        Me.panel_process.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panel_process.Location = New System.Drawing.Point(3, -1)
        Me.panel_process.Name = "panel_process"
        Me.panel_process.Size = New System.Drawing.Size(23, 21)
        Me.panel_process.TabIndex = 1
        Me.panel_process.TabStop = False
        '
        'lb_jobprogress
        '
        Me.lb_jobprogress.BackColor = System.Drawing.Color.Transparent
        Me.lb_jobprogress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_jobprogress.ForeColor = System.Drawing.Color.White
        Me.lb_jobprogress.Location = New System.Drawing.Point(26, 3)
        Me.lb_jobprogress.Name = "lb_jobprogress"
        Me.lb_jobprogress.Size = New System.Drawing.Size(453, 18)
        Me.lb_jobprogress.TabIndex = 0
        Me.lb_jobprogress.Text = "Job Progress"
        '
        'tlp_misc
        '
        Me.tlp_misc.ColumnCount = 4
        Me.tlp_misc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.tlp_misc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_misc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlp_misc.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.tlp_misc.Controls.Add(Me.lb_filename, 0, 0)
        Me.tlp_misc.Controls.Add(Me.txb_filename, 1, 0)
        Me.tlp_misc.Controls.Add(Me.btn_browse_target, 2, 0)
        Me.tlp_misc.Controls.Add(Me.btn_target_dir, 3, 0)
        Me.tlp_misc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_misc.Location = New System.Drawing.Point(0, 116)
        Me.tlp_misc.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.tlp_misc.Name = "tlp_misc"
        Me.tlp_misc.RowCount = 1
        Me.tlp_misc.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlp_misc.Size = New System.Drawing.Size(534, 42)
        Me.tlp_misc.TabIndex = 25
        '
        'lb_filename
        '
        Me.lb_filename.AutoSize = True
        Me.lb_filename.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_filename.Location = New System.Drawing.Point(10, 7)
        Me.lb_filename.Margin = New System.Windows.Forms.Padding(10, 7, 3, 0)
        Me.lb_filename.Name = "lb_filename"
        Me.lb_filename.Size = New System.Drawing.Size(96, 35)
        Me.lb_filename.TabIndex = 8
        Me.lb_filename.Text = "Output Filename"
        '
        'txb_filename
        '
        Me.txb_filename.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txb_filename.Location = New System.Drawing.Point(110, 4)
        Me.txb_filename.Margin = New System.Windows.Forms.Padding(1, 4, 3, 0)
        Me.txb_filename.Name = "txb_filename"
        Me.txb_filename.ReadOnly = True
        Me.txb_filename.Size = New System.Drawing.Size(337, 20)
        Me.txb_filename.TabIndex = 9
        '
        'btn_browse_target
        '
        Me.btn_browse_target.Location = New System.Drawing.Point(453, 3)
        Me.btn_browse_target.Margin = New System.Windows.Forms.Padding(3, 3, 2, 3)
        Me.btn_browse_target.Name = "btn_browse_target"
        Me.btn_browse_target.Size = New System.Drawing.Size(26, 21)
        Me.btn_browse_target.TabIndex = 11
        Me.btn_browse_target.Text = "..."
        Me.btn_browse_target.UseVisualStyleBackColor = True
        '
        'btn_target_dir
        '
        Me.btn_target_dir.Image = CType(resources.GetObject("btn_target_dir.Image"), System.Drawing.Image)
        Me.btn_target_dir.Location = New System.Drawing.Point(489, 3)
        Me.btn_target_dir.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.btn_target_dir.Name = "btn_target_dir"
        Me.btn_target_dir.Size = New System.Drawing.Size(29, 21)
        Me.btn_target_dir.TabIndex = 18
        Me.btn_target_dir.UseVisualStyleBackColor = True
        '
        'tlp_profile
        '
        Me.tlp_profile.ColumnCount = 3
        Me.tlp_profile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tlp_profile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_profile.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.tlp_profile.Controls.Add(Me.lb_profile, 0, 0)
        Me.tlp_profile.Controls.Add(Me.cbb_profile, 1, 0)
        Me.tlp_profile.Controls.Add(Me.btn_profile_option, 2, 0)
        Me.tlp_profile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_profile.Location = New System.Drawing.Point(0, 41)
        Me.tlp_profile.Margin = New System.Windows.Forms.Padding(0, 20, 0, 0)
        Me.tlp_profile.Name = "tlp_profile"
        Me.tlp_profile.RowCount = 1
        Me.tlp_profile.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_profile.Size = New System.Drawing.Size(534, 46)
        Me.tlp_profile.TabIndex = 23
        '
        'lb_profile
        '
        Me.lb_profile.AutoSize = True
        Me.lb_profile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lb_profile.Location = New System.Drawing.Point(10, 3)
        Me.lb_profile.Margin = New System.Windows.Forms.Padding(10, 3, 3, 0)
        Me.lb_profile.Name = "lb_profile"
        Me.lb_profile.Size = New System.Drawing.Size(97, 43)
        Me.lb_profile.TabIndex = 6
        Me.lb_profile.Text = "Profile"
        Me.lb_profile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbb_profile
        '
        Me.cbb_profile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbb_profile.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cbb_profile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cbb_profile.IntegralHeight = False
        Me.cbb_profile.ItemHeight = 13
        Me.cbb_profile.Location = New System.Drawing.Point(110, 3)
        Me.cbb_profile.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.cbb_profile.MaxDropDownItems = 100
        Me.cbb_profile.Name = "cbb_profile"
        Me.cbb_profile.Size = New System.Drawing.Size(338, 40)
        Me.cbb_profile.TabIndex = 27
        '
        'btn_profile_option
        '
        Me.btn_profile_option.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_profile_option.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_profile_option.Image = CType(resources.GetObject("btn_profile_option.Image"), System.Drawing.Image)
        Me.btn_profile_option.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_profile_option.Location = New System.Drawing.Point(453, 2)
        Me.btn_profile_option.Margin = New System.Windows.Forms.Padding(2, 2, 1, 1)
        Me.btn_profile_option.Name = "btn_profile_option"
        Me.btn_profile_option.Size = New System.Drawing.Size(80, 41)
        Me.btn_profile_option.TabIndex = 7
        Me.btn_profile_option.Text = "Options"
        Me.btn_profile_option.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_profile_option.UseVisualStyleBackColor = True
        '
        'ckb_shutdown
        '
        Me.ckb_shutdown.AutoSize = True
        Me.ckb_shutdown.Location = New System.Drawing.Point(4, 95)
        Me.ckb_shutdown.Margin = New System.Windows.Forms.Padding(4, 8, 3, 0)
        Me.ckb_shutdown.Name = "ckb_shutdown"
        Me.ckb_shutdown.Padding = New System.Windows.Forms.Padding(106, 0, 20, 0)
        Me.ckb_shutdown.Size = New System.Drawing.Size(272, 17)
        Me.ckb_shutdown.TabIndex = 24
        Me.ckb_shutdown.Text = "Shutdown when all the jobs are complete"
        Me.ckb_shutdown.UseVisualStyleBackColor = True
        '
        'img_main
        '
        Me.img_main.ImageStream = CType(resources.GetObject("img_main.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img_main.TransparentColor = System.Drawing.Color.Transparent
        Me.img_main.Images.SetKeyName(0, "Moon-16.png")
        Me.img_main.Images.SetKeyName(1, "Pause-16.png")
        Me.img_main.Images.SetKeyName(2, "icon_arrow_up.png")
        Me.img_main.Images.SetKeyName(3, "icon_arrow_up.png")
        Me.img_main.Images.SetKeyName(4, "Delete-icon.png")
        Me.img_main.Images.SetKeyName(5, "folder-icon.png")
        Me.img_main.Images.SetKeyName(6, "Image-Insert.png")
        Me.img_main.Images.SetKeyName(7, "media-start.png")
        Me.img_main.Images.SetKeyName(8, "media-stop.png")
        Me.img_main.Images.SetKeyName(9, "information-icon.png")
        Me.img_main.Images.SetKeyName(10, "script-attribute-icon.png")
        Me.img_main.Images.SetKeyName(11, "score-up.png")
        Me.img_main.Images.SetKeyName(12, "score-down.png")
        Me.img_main.Images.SetKeyName(13, "Star.ico")
        Me.img_main.Images.SetKeyName(14, "dReload.png")
        Me.img_main.Images.SetKeyName(15, "dSave.png")
        Me.img_main.Images.SetKeyName(16, "play1.png")
        '
        'dlg_loadvid
        '
        Me.dlg_loadvid.FileName = "dlg_loadvid"
        '
        'stsm_cms_saveprofile
        '
        Me.stsm_cms_saveprofile.Image = CType(resources.GetObject("stsm_cms_saveprofile.Image"), System.Drawing.Image)
        Me.stsm_cms_saveprofile.Name = "stsm_cms_saveprofile"
        Me.stsm_cms_saveprofile.Size = New System.Drawing.Size(149, 22)
        Me.stsm_cms_saveprofile.Text = "Save Profile"
        '
        'tm_ShutDown
        '
        Me.tm_ShutDown.Enabled = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 511)
        Me.Controls.Add(Me.main0)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(513, 362)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VideoConverter"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.main0.ResumeLayout(False)
        Me.cms_lsv.ResumeLayout(False)
        Me.panel_top.ResumeLayout(False)
        Me.timeline_panel.ResumeLayout(False)
        CType(Me.panel_image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_preview.ResumeLayout(False)
        CType(Me.pbx_leftblack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_middle.ResumeLayout(False)
        Me.tlp_target.ResumeLayout(False)
        Me.tlp_target.PerformLayout()
        Me.panel_bottom.ResumeLayout(False)
        Me.panel_bottom.PerformLayout()
        Me.tlp_process.ResumeLayout(False)
        CType(Me.panel_process, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_misc.ResumeLayout(False)
        Me.tlp_misc.PerformLayout()
        Me.tlp_profile.ResumeLayout(False)
        Me.tlp_profile.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_stop As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_showlog As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_preference As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuItem01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem45 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem48 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem06 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem07 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem08 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem09 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_adv As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tss_dropdown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents stsm_d_save_profile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tss_s0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tss_status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tss_filescount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tss_percent As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents main0 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lsv_files As System.Windows.Forms.ListView
    Friend WithEvents lsv_c_index As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsv_c_file As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsv_c_duration As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsv_c_size As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsv_c_profile As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsv_c_path As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsv_c_jobstatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents cms_lsv As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lsvm_remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lsvm_stop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imglist_lsv As System.Windows.Forms.ImageList
    Friend WithEvents panel_top As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents timeline_panel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents panel_image As System.Windows.Forms.PictureBox
    Friend WithEvents panel_preview As System.Windows.Forms.Panel
    Friend WithEvents pbx_leftblack As System.Windows.Forms.PictureBox
    Friend WithEvents lb_duration As System.Windows.Forms.Label
    Friend WithEvents panel_middle As System.Windows.Forms.Panel
    Friend WithEvents tlp_target As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ckb_same_dir As System.Windows.Forms.CheckBox
    Friend WithEvents lb_target As System.Windows.Forms.Label
    Friend WithEvents panel_bottom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_process As System.Windows.Forms.Panel
    Friend WithEvents panel_process As System.Windows.Forms.PictureBox
    Friend WithEvents lb_jobprogress As System.Windows.Forms.Label
    Friend WithEvents tlp_misc As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lb_filename As System.Windows.Forms.Label
    Friend WithEvents txb_filename As System.Windows.Forms.TextBox
    Friend WithEvents btn_browse_target As System.Windows.Forms.Button
    Friend WithEvents btn_target_dir As System.Windows.Forms.Button
    Friend WithEvents tlp_profile As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lb_profile As System.Windows.Forms.Label
    Friend WithEvents cbb_profile As System.Windows.Forms.ComboBox
    Friend WithEvents btn_profile_option As System.Windows.Forms.Button
    Friend WithEvents ckb_shutdown As System.Windows.Forms.CheckBox
    Friend WithEvents img_main As System.Windows.Forms.ImageList
    Friend WithEvents dlg_loadvid As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlg_output As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents stsm_cms_saveprofile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tm_ShutDown As System.Windows.Forms.Timer
End Class
End Namespace
