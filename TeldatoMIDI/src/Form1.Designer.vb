Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout.Utils

Partial Class Form1
    Inherits System.Windows.Forms.Form


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim TrackBarLabel1 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel2 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel3 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel4 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel5 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel6 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Dim TrackBarLabel7 As DevExpress.XtraEditors.Repository.TrackBarLabel = New DevExpress.XtraEditors.Repository.TrackBarLabel()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.SkinBarSubItem1 = New DevExpress.XtraBars.SkinBarSubItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEdit_StopBPMonMTCStop = New DevExpress.XtraEditors.CheckEdit()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.MruEdit2 = New DevExpress.XtraEditors.MRUEdit()
        Me.SimpleButton_BPM_TAP = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEdit_SendMIDIStartStop = New DevExpress.XtraEditors.CheckEdit()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.BPMSettingBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colBPM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemSpinEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.colStartTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemTimeEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.CheckEdit_BeatIN = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit_BeatTick = New DevExpress.XtraEditors.CheckEdit()
        Me.SpinEdit_BPM = New DevExpress.XtraEditors.SpinEdit()
        Me.SpinEdit_VideoResyncOffset = New DevExpress.XtraEditors.SpinEdit()
        Me.SpinEdit_VideoOffset = New DevExpress.XtraEditors.SpinEdit()
        Me.CheckEdit_MTCFullFrameInterval = New DevExpress.XtraEditors.CheckEdit()
        Me.MTCSend_Stop_Data2 = New DevExpress.XtraEditors.SpinEdit()
        Me.MTCSend_Stop_Data1 = New DevExpress.XtraEditors.SpinEdit()
        Me.MTCSend_Stop_Channel = New DevExpress.XtraEditors.SpinEdit()
        Me.MTCSend_Start_Data2 = New DevExpress.XtraEditors.SpinEdit()
        Me.MTCSend_Start_Data1 = New DevExpress.XtraEditors.SpinEdit()
        Me.MTCSend_Start_Channel = New DevExpress.XtraEditors.SpinEdit()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckButton2 = New DevExpress.XtraEditors.CheckButton()
        Me.CheckEdit_MTCSenderIsNotMIDIconform = New DevExpress.XtraEditors.CheckEdit()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEdit_UseHighPrecisionMode = New DevExpress.XtraEditors.CheckEdit()
        Me.MruEdit1 = New DevExpress.XtraEditors.MRUEdit()
        Me.CheckEdit_SyncVideo = New DevExpress.XtraEditors.CheckEdit()
        Me.SpinEdit4 = New DevExpress.XtraEditors.SpinEdit()
        Me.SpinEdit3 = New DevExpress.XtraEditors.SpinEdit()
        Me.SpinEdit2 = New DevExpress.XtraEditors.SpinEdit()
        Me.SpinEdit1 = New DevExpress.XtraEditors.SpinEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.ComboBoxEdit2 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CheckButton1 = New DevExpress.XtraEditors.CheckButton()
        Me.TimeEdit2 = New DevExpress.XtraEditors.TimeEdit()
        Me.TimeEdit1 = New DevExpress.XtraEditors.TimeEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TrackBarControl2 = New DevExpress.XtraEditors.TrackBarControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SpinEdit_SysExChannel = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup12 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup11 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup10 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup13 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit_StopBPMonMTCStop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MruEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit_SendMIDIStartStop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPMSettingBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit_BeatIN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit_BeatTick.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit_BPM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit_VideoResyncOffset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit_VideoOffset.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit_MTCFullFrameInterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTCSend_Stop_Data2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTCSend_Stop_Data1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTCSend_Stop_Channel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTCSend_Start_Data2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTCSend_Start_Data1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTCSend_Start_Channel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit_MTCSenderIsNotMIDIconform.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit_UseHighPrecisionMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MruEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit_SyncVideo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarControl2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit_SysExChannel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBoxEdit1
        '
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(149, 31)
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "Close Midi", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", "CloseMIDI", Nothing, True)})
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(634, 20)
        Me.ComboBoxEdit1.StyleController = Me.LayoutControl1
        Me.ComboBoxEdit1.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.SimpleButton5)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton4)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit_StopBPMonMTCStop)
        Me.LayoutControl1.Controls.Add(Me.GridControl2)
        Me.LayoutControl1.Controls.Add(Me.MruEdit2)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton_BPM_TAP)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit_SendMIDIStartStop)
        Me.LayoutControl1.Controls.Add(Me.GridControl1)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit_BeatIN)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit_BeatTick)
        Me.LayoutControl1.Controls.Add(Me.SpinEdit_BPM)
        Me.LayoutControl1.Controls.Add(Me.SpinEdit_VideoResyncOffset)
        Me.LayoutControl1.Controls.Add(Me.SpinEdit_VideoOffset)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit_MTCFullFrameInterval)
        Me.LayoutControl1.Controls.Add(Me.MTCSend_Stop_Data2)
        Me.LayoutControl1.Controls.Add(Me.MTCSend_Stop_Data1)
        Me.LayoutControl1.Controls.Add(Me.MTCSend_Stop_Channel)
        Me.LayoutControl1.Controls.Add(Me.MTCSend_Start_Data2)
        Me.LayoutControl1.Controls.Add(Me.MTCSend_Start_Data1)
        Me.LayoutControl1.Controls.Add(Me.MTCSend_Start_Channel)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton3)
        Me.LayoutControl1.Controls.Add(Me.CheckButton2)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit_MTCSenderIsNotMIDIconform)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton6)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit_UseHighPrecisionMode)
        Me.LayoutControl1.Controls.Add(Me.MruEdit1)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit_SyncVideo)
        Me.LayoutControl1.Controls.Add(Me.SpinEdit4)
        Me.LayoutControl1.Controls.Add(Me.SpinEdit3)
        Me.LayoutControl1.Controls.Add(Me.SpinEdit2)
        Me.LayoutControl1.Controls.Add(Me.SpinEdit1)
        Me.LayoutControl1.Controls.Add(Me.TextEdit2)
        Me.LayoutControl1.Controls.Add(Me.ComboBoxEdit2)
        Me.LayoutControl1.Controls.Add(Me.CheckButton1)
        Me.LayoutControl1.Controls.Add(Me.TimeEdit2)
        Me.LayoutControl1.Controls.Add(Me.TimeEdit1)
        Me.LayoutControl1.Controls.Add(Me.TextEdit1)
        Me.LayoutControl1.Controls.Add(Me.TrackBarControl2)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton1)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton2)
        Me.LayoutControl1.Controls.Add(Me.ComboBoxEdit1)
        Me.LayoutControl1.Controls.Add(Me.SpinEdit_SysExChannel)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.LayoutVersion = "8"
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(792, 408)
        Me.LayoutControl1.TabIndex = 7
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar3})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SkinBarSubItem1})
        Me.BarManager1.MaxItemId = 1
        Me.BarManager1.StatusBar = Me.Bar3
        '
        'Bar3
        '
        Me.Bar3.BarName = "Statusleiste"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SkinBarSubItem1)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Statusleiste"
        '
        'SkinBarSubItem1
        '
        Me.SkinBarSubItem1.Caption = "Skin"
        Me.SkinBarSubItem1.Id = 0
        Me.SkinBarSubItem1.Name = "SkinBarSubItem1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(792, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 408)
        Me.barDockControlBottom.Size = New System.Drawing.Size(792, 25)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 408)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(792, 0)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 408)
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Location = New System.Drawing.Point(743, 204)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(35, 22)
        Me.SimpleButton5.StyleController = Me.LayoutControl1
        Me.SimpleButton5.TabIndex = 51
        Me.SimpleButton5.Text = "Start"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Location = New System.Drawing.Point(702, 204)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(37, 22)
        Me.SimpleButton4.StyleController = Me.LayoutControl1
        Me.SimpleButton4.TabIndex = 50
        Me.SimpleButton4.Text = "Stop"
        '
        'CheckEdit_StopBPMonMTCStop
        '
        Me.CheckEdit_StopBPMonMTCStop.Location = New System.Drawing.Point(9, 148)
        Me.CheckEdit_StopBPMonMTCStop.MenuManager = Me.BarManager1
        Me.CheckEdit_StopBPMonMTCStop.Name = "CheckEdit_StopBPMonMTCStop"
        Me.CheckEdit_StopBPMonMTCStop.Properties.Caption = "Stop BPM when MTC Stops"
        Me.CheckEdit_StopBPMonMTCStop.Size = New System.Drawing.Size(774, 19)
        Me.CheckEdit_StopBPMonMTCStop.StyleController = Me.LayoutControl1
        Me.CheckEdit_StopBPMonMTCStop.TabIndex = 49
        '
        'GridControl2
        '
        Me.GridControl2.Location = New System.Drawing.Point(9, 55)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(774, 344)
        Me.GridControl2.TabIndex = 48
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = "GridView2"
        '
        'MruEdit2
        '
        Me.MruEdit2.Location = New System.Drawing.Point(149, 31)
        Me.MruEdit2.Name = "MruEdit2"
        Me.MruEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "selectFile", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "", "selectFile", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "unload", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "", "unload", Nothing, True)})
        Me.MruEdit2.Size = New System.Drawing.Size(634, 20)
        Me.MruEdit2.StyleController = Me.LayoutControl1
        Me.MruEdit2.TabIndex = 47
        '
        'SimpleButton_BPM_TAP
        '
        Me.SimpleButton_BPM_TAP.Location = New System.Drawing.Point(620, 204)
        Me.SimpleButton_BPM_TAP.Name = "SimpleButton_BPM_TAP"
        Me.SimpleButton_BPM_TAP.Size = New System.Drawing.Size(78, 22)
        Me.SimpleButton_BPM_TAP.StyleController = Me.LayoutControl1
        Me.SimpleButton_BPM_TAP.TabIndex = 43
        Me.SimpleButton_BPM_TAP.Text = "TAP"
        '
        'CheckEdit_SendMIDIStartStop
        '
        Me.CheckEdit_SendMIDIStartStop.Location = New System.Drawing.Point(9, 125)
        Me.CheckEdit_SendMIDIStartStop.Name = "CheckEdit_SendMIDIStartStop"
        Me.CheckEdit_SendMIDIStartStop.Properties.Caption = "Send ""MIDI Start"" and ""MIDI Stop"" when playstate of MTC Sender changes"
        Me.CheckEdit_SendMIDIStartStop.Size = New System.Drawing.Size(774, 19)
        Me.CheckEdit_SendMIDIStartStop.StyleController = Me.LayoutControl1
        Me.CheckEdit_SendMIDIStartStop.TabIndex = 42
        '
        'GridControl1
        '
        Me.GridControl1.DataSource = Me.BPMSettingBindingSource
        Me.GridControl1.Location = New System.Drawing.Point(21, 217)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTimeEdit1, Me.RepositoryItemSpinEdit1, Me.RepositoryItemTextEdit1, Me.RepositoryItemButtonEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(750, 170)
        Me.GridControl1.TabIndex = 41
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'BPMSettingBindingSource
        '
        Me.BPMSettingBindingSource.DataSource = GetType(Form1.BPMSetting)
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colBPM, Me.colStartTime})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.colStartTime, DevExpress.Data.ColumnSortOrder.Ascending)})
        '
        'colBPM
        '
        Me.colBPM.ColumnEdit = Me.RepositoryItemSpinEdit1
        Me.colBPM.FieldName = "BPM"
        Me.colBPM.Name = "colBPM"
        Me.colBPM.Visible = True
        Me.colBPM.VisibleIndex = 1
        '
        'RepositoryItemSpinEdit1
        '
        Me.RepositoryItemSpinEdit1.AutoHeight = False
        Me.RepositoryItemSpinEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemSpinEdit1.MaxValue = New Decimal(New Integer() {400, 0, 0, 0})
        Me.RepositoryItemSpinEdit1.Name = "RepositoryItemSpinEdit1"
        '
        'colStartTime
        '
        Me.colStartTime.Caption = "Start time (ms)"
        Me.colStartTime.ColumnEdit = Me.RepositoryItemButtonEdit1
        Me.colStartTime.FieldName = "StartTime"
        Me.colStartTime.Name = "colStartTime"
        Me.colStartTime.Visible = True
        Me.colStartTime.VisibleIndex = 0
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.OK, "Current Time", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, "", "CurrentTime", Nothing, True)})
        Me.RepositoryItemButtonEdit1.Mask.EditMask = "d"
        Me.RepositoryItemButtonEdit1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryItemButtonEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'RepositoryItemTimeEdit1
        '
        Me.RepositoryItemTimeEdit1.AutoHeight = False
        Me.RepositoryItemTimeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemTimeEdit1.Name = "RepositoryItemTimeEdit1"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Mask.EditMask = "d"
        Me.RepositoryItemTextEdit1.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryItemTextEdit1.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'CheckEdit_BeatIN
        '
        Me.CheckEdit_BeatIN.Location = New System.Drawing.Point(619, 259)
        Me.CheckEdit_BeatIN.Name = "CheckEdit_BeatIN"
        Me.CheckEdit_BeatIN.Properties.Caption = "Beat"
        Me.CheckEdit_BeatIN.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.CheckEdit_BeatIN.Properties.ReadOnly = True
        Me.CheckEdit_BeatIN.Size = New System.Drawing.Size(159, 19)
        Me.CheckEdit_BeatIN.StyleController = Me.LayoutControl1
        Me.CheckEdit_BeatIN.TabIndex = 40
        '
        'CheckEdit_BeatTick
        '
        Me.CheckEdit_BeatTick.Location = New System.Drawing.Point(620, 181)
        Me.CheckEdit_BeatTick.Name = "CheckEdit_BeatTick"
        Me.CheckEdit_BeatTick.Properties.Caption = "Beat"
        Me.CheckEdit_BeatTick.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.CheckEdit_BeatTick.Properties.ReadOnly = True
        Me.CheckEdit_BeatTick.Size = New System.Drawing.Size(158, 19)
        Me.CheckEdit_BeatTick.StyleController = Me.LayoutControl1
        Me.CheckEdit_BeatTick.TabIndex = 39
        '
        'SpinEdit_BPM
        '
        Me.SpinEdit_BPM.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit_BPM.Location = New System.Drawing.Point(161, 177)
        Me.SpinEdit_BPM.Name = "SpinEdit_BPM"
        Me.SpinEdit_BPM.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit_BPM.Properties.MaxValue = New Decimal(New Integer() {400, 0, 0, 0})
        Me.SpinEdit_BPM.Size = New System.Drawing.Size(610, 20)
        Me.SpinEdit_BPM.StyleController = Me.LayoutControl1
        Me.SpinEdit_BPM.TabIndex = 38
        '
        'SpinEdit_VideoResyncOffset
        '
        Me.SpinEdit_VideoResyncOffset.EditValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.SpinEdit_VideoResyncOffset.Location = New System.Drawing.Point(161, 153)
        Me.SpinEdit_VideoResyncOffset.Name = "SpinEdit_VideoResyncOffset"
        Me.SpinEdit_VideoResyncOffset.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit_VideoResyncOffset.Properties.EditValueChangedDelay = 1000
        Me.SpinEdit_VideoResyncOffset.Size = New System.Drawing.Size(610, 20)
        Me.SpinEdit_VideoResyncOffset.StyleController = Me.LayoutControl1
        Me.SpinEdit_VideoResyncOffset.TabIndex = 36
        '
        'SpinEdit_VideoOffset
        '
        Me.SpinEdit_VideoOffset.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit_VideoOffset.Location = New System.Drawing.Point(161, 129)
        Me.SpinEdit_VideoOffset.Name = "SpinEdit_VideoOffset"
        Me.SpinEdit_VideoOffset.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit_VideoOffset.Properties.EditValueChangedDelay = 1000
        Me.SpinEdit_VideoOffset.Size = New System.Drawing.Size(610, 20)
        Me.SpinEdit_VideoOffset.StyleController = Me.LayoutControl1
        Me.SpinEdit_VideoOffset.TabIndex = 35
        '
        'CheckEdit_MTCFullFrameInterval
        '
        Me.CheckEdit_MTCFullFrameInterval.Location = New System.Drawing.Point(9, 102)
        Me.CheckEdit_MTCFullFrameInterval.Name = "CheckEdit_MTCFullFrameInterval"
        Me.CheckEdit_MTCFullFrameInterval.Properties.Caption = "Send MTC Full Frame during stop and pause at regular interval"
        Me.CheckEdit_MTCFullFrameInterval.Size = New System.Drawing.Size(774, 19)
        Me.CheckEdit_MTCFullFrameInterval.StyleController = Me.LayoutControl1
        Me.CheckEdit_MTCFullFrameInterval.TabIndex = 34
        '
        'MTCSend_Stop_Data2
        '
        Me.MTCSend_Stop_Data2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MTCSend_Stop_Data2.Enabled = False
        Me.MTCSend_Stop_Data2.Location = New System.Drawing.Point(710, 248)
        Me.MTCSend_Stop_Data2.Name = "MTCSend_Stop_Data2"
        Me.MTCSend_Stop_Data2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MTCSend_Stop_Data2.Properties.MaxValue = New Decimal(New Integer() {127, 0, 0, 0})
        Me.MTCSend_Stop_Data2.Size = New System.Drawing.Size(68, 20)
        Me.MTCSend_Stop_Data2.StyleController = Me.LayoutControl1
        Me.MTCSend_Stop_Data2.TabIndex = 33
        '
        'MTCSend_Stop_Data1
        '
        Me.MTCSend_Stop_Data1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MTCSend_Stop_Data1.Location = New System.Drawing.Point(447, 248)
        Me.MTCSend_Stop_Data1.Name = "MTCSend_Stop_Data1"
        Me.MTCSend_Stop_Data1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MTCSend_Stop_Data1.Properties.MaxValue = New Decimal(New Integer() {127, 0, 0, 0})
        Me.MTCSend_Stop_Data1.Size = New System.Drawing.Size(119, 20)
        Me.MTCSend_Stop_Data1.StyleController = Me.LayoutControl1
        Me.MTCSend_Stop_Data1.TabIndex = 32
        '
        'MTCSend_Stop_Channel
        '
        Me.MTCSend_Stop_Channel.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MTCSend_Stop_Channel.Location = New System.Drawing.Point(154, 248)
        Me.MTCSend_Stop_Channel.Name = "MTCSend_Stop_Channel"
        Me.MTCSend_Stop_Channel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MTCSend_Stop_Channel.Properties.MaxValue = New Decimal(New Integer() {16, 0, 0, 0})
        Me.MTCSend_Stop_Channel.Size = New System.Drawing.Size(149, 20)
        Me.MTCSend_Stop_Channel.StyleController = Me.LayoutControl1
        Me.MTCSend_Stop_Channel.TabIndex = 31
        '
        'MTCSend_Start_Data2
        '
        Me.MTCSend_Start_Data2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MTCSend_Start_Data2.Location = New System.Drawing.Point(710, 195)
        Me.MTCSend_Start_Data2.Name = "MTCSend_Start_Data2"
        Me.MTCSend_Start_Data2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MTCSend_Start_Data2.Properties.MaxValue = New Decimal(New Integer() {127, 0, 0, 0})
        Me.MTCSend_Start_Data2.Size = New System.Drawing.Size(68, 20)
        Me.MTCSend_Start_Data2.StyleController = Me.LayoutControl1
        Me.MTCSend_Start_Data2.TabIndex = 30
        '
        'MTCSend_Start_Data1
        '
        Me.MTCSend_Start_Data1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MTCSend_Start_Data1.Location = New System.Drawing.Point(447, 195)
        Me.MTCSend_Start_Data1.Name = "MTCSend_Start_Data1"
        Me.MTCSend_Start_Data1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MTCSend_Start_Data1.Properties.MaxValue = New Decimal(New Integer() {127, 0, 0, 0})
        Me.MTCSend_Start_Data1.Size = New System.Drawing.Size(119, 20)
        Me.MTCSend_Start_Data1.StyleController = Me.LayoutControl1
        Me.MTCSend_Start_Data1.TabIndex = 29
        '
        'MTCSend_Start_Channel
        '
        Me.MTCSend_Start_Channel.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.MTCSend_Start_Channel.Location = New System.Drawing.Point(154, 195)
        Me.MTCSend_Start_Channel.Name = "MTCSend_Start_Channel"
        Me.MTCSend_Start_Channel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.MTCSend_Start_Channel.Properties.MaxValue = New Decimal(New Integer() {16, 0, 0, 0})
        Me.MTCSend_Start_Channel.Size = New System.Drawing.Size(149, 20)
        Me.MTCSend_Start_Channel.StyleController = Me.LayoutControl1
        Me.MTCSend_Start_Channel.TabIndex = 28
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(268, 360)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(257, 22)
        Me.SimpleButton3.StyleController = Me.LayoutControl1
        Me.SimpleButton3.TabIndex = 27
        Me.SimpleButton3.Text = "Resync now"
        '
        'CheckButton2
        '
        Me.CheckButton2.Location = New System.Drawing.Point(529, 360)
        Me.CheckButton2.Name = "CheckButton2"
        Me.CheckButton2.Size = New System.Drawing.Size(249, 22)
        Me.CheckButton2.StyleController = Me.LayoutControl1
        Me.CheckButton2.TabIndex = 26
        Me.CheckButton2.Text = "Show Video Window"
        '
        'CheckEdit_MTCSenderIsNotMIDIconform
        '
        Me.CheckEdit_MTCSenderIsNotMIDIconform.Location = New System.Drawing.Point(9, 55)
        Me.CheckEdit_MTCSenderIsNotMIDIconform.Name = "CheckEdit_MTCSenderIsNotMIDIconform"
        Me.CheckEdit_MTCSenderIsNotMIDIconform.Properties.Caption = "MTC Sender is NOT MIDI conform"
        Me.CheckEdit_MTCSenderIsNotMIDIconform.Size = New System.Drawing.Size(774, 19)
        Me.CheckEdit_MTCSenderIsNotMIDIconform.StyleController = Me.LayoutControl1
        Me.CheckEdit_MTCSenderIsNotMIDIconform.TabIndex = 25
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Location = New System.Drawing.Point(9, 78)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(774, 22)
        Me.SimpleButton6.StyleController = Me.LayoutControl1
        Me.SimpleButton6.TabIndex = 24
        Me.SimpleButton6.Text = "Start MTC Logging for 10 seconds and display Result in Text-Editor"
        '
        'CheckEdit_UseHighPrecisionMode
        '
        Me.CheckEdit_UseHighPrecisionMode.Location = New System.Drawing.Point(9, 79)
        Me.CheckEdit_UseHighPrecisionMode.Name = "CheckEdit_UseHighPrecisionMode"
        Me.CheckEdit_UseHighPrecisionMode.Properties.Caption = "Use High Precision Mode for MTC Sender (May result in high CPU load)"
        Me.CheckEdit_UseHighPrecisionMode.Size = New System.Drawing.Size(774, 19)
        Me.CheckEdit_UseHighPrecisionMode.StyleController = Me.LayoutControl1
        Me.CheckEdit_UseHighPrecisionMode.TabIndex = 23
        '
        'MruEdit1
        '
        Me.MruEdit1.Location = New System.Drawing.Point(33, 336)
        Me.MruEdit1.Name = "MruEdit1"
        Me.MruEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Ellipsis, "Öffnen", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "", "selectFile", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "Unload Video", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "", "unload", Nothing, True)})
        Me.MruEdit1.Size = New System.Drawing.Size(745, 20)
        Me.MruEdit1.StyleController = Me.LayoutControl1
        Me.MruEdit1.TabIndex = 22
        '
        'CheckEdit_SyncVideo
        '
        Me.CheckEdit_SyncVideo.Location = New System.Drawing.Point(14, 360)
        Me.CheckEdit_SyncVideo.Name = "CheckEdit_SyncVideo"
        Me.CheckEdit_SyncVideo.Properties.Caption = "Sync Video / Audio with MTC IN"
        Me.CheckEdit_SyncVideo.Size = New System.Drawing.Size(250, 19)
        Me.CheckEdit_SyncVideo.StyleController = Me.LayoutControl1
        Me.CheckEdit_SyncVideo.TabIndex = 20
        '
        'SpinEdit4
        '
        Me.SpinEdit4.EditValue = New Decimal(New Integer() {720, 0, 0, 0})
        Me.SpinEdit4.Location = New System.Drawing.Point(721, 62)
        Me.SpinEdit4.Name = "SpinEdit4"
        Me.SpinEdit4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit4.Size = New System.Drawing.Size(50, 20)
        Me.SpinEdit4.StyleController = Me.LayoutControl1
        Me.SpinEdit4.TabIndex = 17
        '
        'SpinEdit3
        '
        Me.SpinEdit3.EditValue = New Decimal(New Integer() {1280, 0, 0, 0})
        Me.SpinEdit3.Location = New System.Drawing.Point(533, 62)
        Me.SpinEdit3.Name = "SpinEdit3"
        Me.SpinEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit3.Size = New System.Drawing.Size(148, 20)
        Me.SpinEdit3.StyleController = Me.LayoutControl1
        Me.SpinEdit3.TabIndex = 16
        '
        'SpinEdit2
        '
        Me.SpinEdit2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit2.Location = New System.Drawing.Point(307, 62)
        Me.SpinEdit2.Name = "SpinEdit2"
        Me.SpinEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit2.Size = New System.Drawing.Size(189, 20)
        Me.SpinEdit2.StyleController = Me.LayoutControl1
        Me.SpinEdit2.TabIndex = 15
        '
        'SpinEdit1
        '
        Me.SpinEdit1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit1.Location = New System.Drawing.Point(45, 62)
        Me.SpinEdit1.Name = "SpinEdit1"
        Me.SpinEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit1.Size = New System.Drawing.Size(235, 20)
        Me.SpinEdit1.StyleController = Me.LayoutControl1
        Me.SpinEdit1.TabIndex = 14
        '
        'TextEdit2
        '
        Me.TextEdit2.Location = New System.Drawing.Point(52, 259)
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit2.Properties.Appearance.Options.UseFont = True
        Me.TextEdit2.Size = New System.Drawing.Size(563, 44)
        Me.TextEdit2.StyleController = Me.LayoutControl1
        Me.TextEdit2.TabIndex = 8
        '
        'ComboBoxEdit2
        '
        Me.ComboBoxEdit2.Location = New System.Drawing.Point(149, 31)
        Me.ComboBoxEdit2.Name = "ComboBoxEdit2"
        Me.ComboBoxEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete, "Stop MTC Receiver", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "", "StopMTCReceiver", Nothing, True)})
        Me.ComboBoxEdit2.Size = New System.Drawing.Size(634, 20)
        Me.ComboBoxEdit2.StyleController = Me.LayoutControl1
        Me.ComboBoxEdit2.TabIndex = 11
        '
        'CheckButton1
        '
        Me.CheckButton1.Location = New System.Drawing.Point(282, 55)
        Me.CheckButton1.Name = "CheckButton1"
        Me.CheckButton1.Size = New System.Drawing.Size(264, 22)
        Me.CheckButton1.StyleController = Me.LayoutControl1
        Me.CheckButton1.TabIndex = 10
        Me.CheckButton1.Text = "PAUSE / Resume"
        '
        'TimeEdit2
        '
        Me.TimeEdit2.EditValue = New Date(2013, 7, 20, 0, 10, 0, 0)
        Me.TimeEdit2.Location = New System.Drawing.Point(434, 81)
        Me.TimeEdit2.Name = "TimeEdit2"
        Me.TimeEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TimeEdit2.Size = New System.Drawing.Size(344, 20)
        Me.TimeEdit2.StyleController = Me.LayoutControl1
        Me.TimeEdit2.TabIndex = 8
        '
        'TimeEdit1
        '
        Me.TimeEdit1.EditValue = New Date(2013, 7, 20, 0, 0, 0, 0)
        Me.TimeEdit1.Location = New System.Drawing.Point(70, 81)
        Me.TimeEdit1.Name = "TimeEdit1"
        Me.TimeEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TimeEdit1.Size = New System.Drawing.Size(304, 20)
        Me.TimeEdit1.StyleController = Me.LayoutControl1
        Me.TimeEdit1.TabIndex = 7
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(70, 181)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextEdit1.Properties.Appearance.Options.UseFont = True
        Me.TextEdit1.Size = New System.Drawing.Size(546, 44)
        Me.TextEdit1.StyleController = Me.LayoutControl1
        Me.TextEdit1.TabIndex = 5
        '
        'TrackBarControl2
        '
        Me.TrackBarControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBarControl2.EditValue = Nothing
        Me.TrackBarControl2.Location = New System.Drawing.Point(70, 105)
        Me.TrackBarControl2.Name = "TrackBarControl2"
        TrackBarLabel1.Label = "1min"
        TrackBarLabel1.Value = 60
        TrackBarLabel2.Label = "2min"
        TrackBarLabel2.Value = 120
        TrackBarLabel3.Label = "3min"
        TrackBarLabel3.Value = 180
        TrackBarLabel4.Label = "4min"
        TrackBarLabel4.Value = 240
        TrackBarLabel5.Label = "5min"
        TrackBarLabel5.Value = 300
        TrackBarLabel6.Label = "6min"
        TrackBarLabel6.Value = 360
        TrackBarLabel7.Label = "7min"
        TrackBarLabel7.Value = 420
        Me.TrackBarControl2.Properties.Labels.AddRange(New DevExpress.XtraEditors.Repository.TrackBarLabel() {TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7, TrackBarLabel1, TrackBarLabel2, TrackBarLabel3, TrackBarLabel4, TrackBarLabel5, TrackBarLabel6, TrackBarLabel7})
        Me.TrackBarControl2.Properties.Maximum = 600
        Me.TrackBarControl2.Properties.ShowLabels = True
        Me.TrackBarControl2.Properties.ShowLabelsForHiddenTicks = True
        Me.TrackBarControl2.Properties.TickFrequency = 30
        Me.TrackBarControl2.Size = New System.Drawing.Size(708, 72)
        Me.TrackBarControl2.StyleController = Me.LayoutControl1
        Me.TrackBarControl2.TabIndex = 6
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(14, 55)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(264, 22)
        Me.SimpleButton1.StyleController = Me.LayoutControl1
        Me.SimpleButton1.TabIndex = 1
        Me.SimpleButton1.Text = "START / Restart"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(550, 55)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(228, 22)
        Me.SimpleButton2.StyleController = Me.LayoutControl1
        Me.SimpleButton2.TabIndex = 4
        Me.SimpleButton2.Text = "STOP"
        '
        'SpinEdit_SysExChannel
        '
        Me.SpinEdit_SysExChannel.EditValue = New Decimal(New Integer() {127, 0, 0, 0})
        Me.SpinEdit_SysExChannel.Location = New System.Drawing.Point(149, 55)
        Me.SpinEdit_SysExChannel.Name = "SpinEdit_SysExChannel"
        Me.SpinEdit_SysExChannel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpinEdit_SysExChannel.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.SpinEdit_SysExChannel.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.SpinEdit_SysExChannel.Properties.MaxValue = New Decimal(New Integer() {127, 0, 0, 0})
        Me.SpinEdit_SysExChannel.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpinEdit_SysExChannel.Size = New System.Drawing.Size(634, 20)
        Me.SpinEdit_SysExChannel.StyleController = Me.LayoutControl1
        Me.SpinEdit_SysExChannel.TabIndex = 37
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(792, 408)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(788, 404)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup5, Me.LayoutControlGroup12, Me.LayoutControlGroup11, Me.LayoutControlGroup13})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Start"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.LayoutControlGroup6})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(778, 372)
        Me.LayoutControlGroup2.Text = "Control"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "MTC Sender"
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem10, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem6, Me.LayoutControlItem2, Me.LayoutControlItem37, Me.LayoutControlItem33, Me.LayoutControlItem40, Me.LayoutControlItem42})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(778, 204)
        Me.LayoutControlGroup3.Text = "MTC Sender"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.SimpleButton1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(268, 26)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.CheckButton1
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(268, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(268, 26)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.SimpleButton2
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(536, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(232, 26)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.TimeEdit1
        Me.LayoutControlItem7.CustomizationFormText = "Slider Start"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(364, 24)
        Me.LayoutControlItem7.Text = "Slider Start"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(53, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.TimeEdit2
        Me.LayoutControlItem8.CustomizationFormText = "Slider End"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(364, 26)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(404, 24)
        Me.LayoutControlItem8.Text = "Slider End"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(53, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.TrackBarControl2
        Me.LayoutControlItem6.CustomizationFormText = "Time Slider"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 50)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(768, 76)
        Me.LayoutControlItem6.Text = "Time Slider"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(53, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.TextEdit1
        Me.LayoutControlItem2.CustomizationFormText = "Current Time"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 126)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(606, 49)
        Me.LayoutControlItem2.Text = "MTC OUT"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(53, 13)
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Control = Me.SimpleButton_BPM_TAP
        Me.LayoutControlItem37.CustomizationFormText = "LayoutControlItem37"
        Me.LayoutControlItem37.Location = New System.Drawing.Point(606, 149)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(82, 26)
        Me.LayoutControlItem37.Text = "LayoutControlItem37"
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextToControlDistance = 0
        Me.LayoutControlItem37.TextVisible = False
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.CheckEdit_BeatTick
        Me.LayoutControlItem33.CustomizationFormText = "LayoutControlItem33"
        Me.LayoutControlItem33.Location = New System.Drawing.Point(606, 126)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(162, 23)
        Me.LayoutControlItem33.Text = "LayoutControlItem33"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextToControlDistance = 0
        Me.LayoutControlItem33.TextVisible = False
        '
        'LayoutControlItem40
        '
        Me.LayoutControlItem40.Control = Me.SimpleButton4
        Me.LayoutControlItem40.CustomizationFormText = "LayoutControlItem40"
        Me.LayoutControlItem40.Location = New System.Drawing.Point(688, 149)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(41, 26)
        Me.LayoutControlItem40.Text = "LayoutControlItem40"
        Me.LayoutControlItem40.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem40.TextToControlDistance = 0
        Me.LayoutControlItem40.TextVisible = False
        '
        'LayoutControlItem42
        '
        Me.LayoutControlItem42.Control = Me.SimpleButton5
        Me.LayoutControlItem42.CustomizationFormText = "LayoutControlItem42"
        Me.LayoutControlItem42.Location = New System.Drawing.Point(729, 149)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(39, 26)
        Me.LayoutControlItem42.Text = "LayoutControlItem42"
        Me.LayoutControlItem42.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem42.TextToControlDistance = 0
        Me.LayoutControlItem42.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "MTC Receiver"
        Me.LayoutControlGroup4.ExpandButtonVisible = True
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem34})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(778, 77)
        Me.LayoutControlGroup4.Text = "MTC Receiver"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.TextEdit2
        Me.LayoutControlItem11.CustomizationFormText = "MTC IN"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(605, 48)
        Me.LayoutControlItem11.Text = "MTC IN"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(35, 13)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.CheckEdit_BeatIN
        Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem34"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(605, 0)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(163, 48)
        Me.LayoutControlItem34.Text = "LayoutControlItem34"
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextToControlDistance = 0
        Me.LayoutControlItem34.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "Video Player"
        Me.LayoutControlGroup6.ExpandButtonVisible = True
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem21, Me.LayoutControlItem17, Me.LayoutControlItem23})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 281)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.OptionsItemText.TextAlignMode = DevExpress.XtraLayout.TextAlignModeGroup.AlignLocal
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(778, 91)
        Me.LayoutControlGroup6.Text = "Video / Audio Player"
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.CheckEdit_SyncVideo
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(254, 38)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.MruEdit1
        Me.LayoutControlItem21.CustomizationFormText = "File"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(768, 24)
        Me.LayoutControlItem21.Text = "File"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(16, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.SimpleButton3
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(254, 24)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(261, 38)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.CheckButton2
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(515, 24)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(253, 38)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "Settings and Statistic"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlGroup7, Me.LayoutControlGroup8, Me.LayoutControlItem18, Me.LayoutControlItem36, Me.LayoutControlItem1, Me.LayoutControlItem31, Me.LayoutControlItem39})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(778, 372)
        Me.LayoutControlGroup5.Text = "MTC Sender"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.CheckEdit_UseHighPrecisionMode
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(778, 23)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "Send ""Note ON"" Command on MTC Sender Start"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem26})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 140)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(778, 53)
        Me.LayoutControlGroup7.Text = "Send ""Note ON"" Command on MTC Sender Start / Resume"
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.MTCSend_Start_Channel
        Me.LayoutControlItem24.CustomizationFormText = "Kanal"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(293, 24)
        Me.LayoutControlItem24.Text = "Channel"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.MTCSend_Start_Data1
        Me.LayoutControlItem25.CustomizationFormText = "Note"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(293, 0)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(263, 24)
        Me.LayoutControlItem25.Text = "Note"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.MTCSend_Start_Data2
        Me.LayoutControlItem26.CustomizationFormText = "Velocity"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(556, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(212, 24)
        Me.LayoutControlItem26.Text = "Velocity"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.CustomizationFormText = "Send MIDI Command on MTC-Sender STOP "
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem27, Me.LayoutControlItem28, Me.LayoutControlItem29})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 193)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(778, 179)
        Me.LayoutControlGroup8.Text = "Send ""Note OFF"" Command on MTC Sender Stop / Pause"
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.MTCSend_Stop_Channel
        Me.LayoutControlItem27.CustomizationFormText = "Kanal"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(293, 150)
        Me.LayoutControlItem27.Text = "Channel"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.MTCSend_Stop_Data1
        Me.LayoutControlItem28.CustomizationFormText = "Note"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(293, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(263, 150)
        Me.LayoutControlItem28.Text = "Note"
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.MTCSend_Stop_Data2
        Me.LayoutControlItem29.CustomizationFormText = "Velocity"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(556, 0)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(212, 150)
        Me.LayoutControlItem29.Text = "Velocity"
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.CheckEdit_MTCFullFrameInterval
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 71)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(778, 23)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.CheckEdit_SendMIDIStartStop
        Me.LayoutControlItem36.CustomizationFormText = "LayoutControlItem36"
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 94)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(778, 23)
        Me.LayoutControlItem36.Text = "LayoutControlItem36"
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem36.TextToControlDistance = 0
        Me.LayoutControlItem36.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ComboBoxEdit1
        Me.LayoutControlItem1.CustomizationFormText = "MIDI Out"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(778, 24)
        Me.LayoutControlItem1.Text = "MIDI Out"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.SpinEdit_SysExChannel
        Me.LayoutControlItem31.CustomizationFormText = "SysEx Channel (default 127)"
        Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(778, 24)
        Me.LayoutControlItem31.Text = "SysEx Channel (default 127)"
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem39
        '
        Me.LayoutControlItem39.Control = Me.CheckEdit_StopBPMonMTCStop
        Me.LayoutControlItem39.CustomizationFormText = "LayoutControlItem39"
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 117)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(778, 23)
        Me.LayoutControlItem39.Text = "LayoutControlItem39"
        Me.LayoutControlItem39.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem39.TextToControlDistance = 0
        Me.LayoutControlItem39.TextVisible = False
        '
        'LayoutControlGroup12
        '
        Me.LayoutControlGroup12.CustomizationFormText = "MTC Receiver"
        Me.LayoutControlGroup12.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem22, Me.LayoutControlItem12, Me.LayoutControlItem9})
        Me.LayoutControlGroup12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup12.Name = "LayoutControlGroup12"
        Me.LayoutControlGroup12.Size = New System.Drawing.Size(778, 372)
        Me.LayoutControlGroup12.Text = "MTC Receiver"
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.CheckEdit_MTCSenderIsNotMIDIconform
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(778, 23)
        Me.LayoutControlItem22.Text = "LayoutControlItem22"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.SimpleButton6
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 47)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(778, 325)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ComboBoxEdit2
        Me.LayoutControlItem9.CustomizationFormText = "MIDI In"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(778, 24)
        Me.LayoutControlItem9.Text = "MIDI In"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlGroup11
        '
        Me.LayoutControlGroup11.CustomizationFormText = "Video / Audio"
        Me.LayoutControlGroup11.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup9, Me.LayoutControlGroup10})
        Me.LayoutControlGroup11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup11.Name = "LayoutControlGroup11"
        Me.LayoutControlGroup11.Size = New System.Drawing.Size(778, 372)
        Me.LayoutControlGroup11.Text = "Video / Audio"
        '
        'LayoutControlGroup9
        '
        Me.LayoutControlGroup9.CustomizationFormText = "Video Window Size and Position"
        Me.LayoutControlGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16})
        Me.LayoutControlGroup9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup9.Name = "LayoutControlGroup9"
        Me.LayoutControlGroup9.Size = New System.Drawing.Size(778, 67)
        Me.LayoutControlGroup9.Text = "Video Window Size and Position"
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.SpinEdit1
        Me.LayoutControlItem13.CustomizationFormText = "Left"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(263, 24)
        Me.LayoutControlItem13.Text = "Left"
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(19, 13)
        Me.LayoutControlItem13.TextToControlDistance = 5
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.SpinEdit2
        Me.LayoutControlItem14.CustomizationFormText = "Top"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(263, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(216, 24)
        Me.LayoutControlItem14.Text = "Top"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(18, 13)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.SpinEdit3
        Me.LayoutControlItem15.CustomizationFormText = "Width"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(479, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(185, 24)
        Me.LayoutControlItem15.Text = "Width"
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(28, 13)
        Me.LayoutControlItem15.TextToControlDistance = 5
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.SpinEdit4
        Me.LayoutControlItem16.CustomizationFormText = "Height"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(664, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(90, 24)
        Me.LayoutControlItem16.Text = "Height"
        Me.LayoutControlItem16.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(31, 13)
        Me.LayoutControlItem16.TextToControlDistance = 5
        '
        'LayoutControlGroup10
        '
        Me.LayoutControlGroup10.CustomizationFormText = "Video / Audio settings (Stored for each Video / Audio File)"
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20, Me.LayoutControlItem30, Me.LayoutControlItem32, Me.LayoutControlItem35})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(0, 67)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(778, 305)
        Me.LayoutControlGroup10.Text = "Video / Audio settings (Stored for each Video / Audio File)"
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.SpinEdit_VideoOffset
        Me.LayoutControlItem20.CustomizationFormText = "Video Offset (ms)"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(754, 24)
        Me.LayoutControlItem20.Text = "Offset (ms)"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.SpinEdit_VideoResyncOffset
        Me.LayoutControlItem30.CustomizationFormText = "Video Resync Offset (ms)"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(754, 24)
        Me.LayoutControlItem30.Text = "Resync Offset (ms)"
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.SpinEdit_BPM
        Me.LayoutControlItem32.CustomizationFormText = "BPM (0 = off)"
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(754, 24)
        Me.LayoutControlItem32.Text = "BPM (0 = off)"
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.GridControl1
        Me.LayoutControlItem35.CustomizationFormText = "BPM List"
        Me.LayoutControlItem35.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(754, 190)
        Me.LayoutControlItem35.Text = "BPM List"
        Me.LayoutControlItem35.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlGroup13
        '
        Me.LayoutControlGroup13.CustomizationFormText = "Timeline"
        Me.LayoutControlGroup13.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem41, Me.LayoutControlItem38})
        Me.LayoutControlGroup13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup13.Name = "LayoutControlGroup13"
        Me.LayoutControlGroup13.Size = New System.Drawing.Size(778, 372)
        Me.LayoutControlGroup13.Text = "Timeline"
        '
        'LayoutControlItem41
        '
        Me.LayoutControlItem41.Control = Me.MruEdit2
        Me.LayoutControlItem41.CustomizationFormText = "Load Timeline"
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(778, 24)
        Me.LayoutControlItem41.Text = "Load Timeline"
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(137, 13)
        '
        'LayoutControlItem38
        '
        Me.LayoutControlItem38.Control = Me.GridControl2
        Me.LayoutControlItem38.CustomizationFormText = "Timeline"
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(778, 348)
        Me.LayoutControlItem38.Text = "Timeline"
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem38.TextToControlDistance = 0
        Me.LayoutControlItem38.TextVisible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 433)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "Form1"
        Me.Text = "MTC Sender - Teldato.net"
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit_StopBPMonMTCStop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MruEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit_SendMIDIStartStop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPMSettingBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemSpinEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTimeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit_BeatIN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit_BeatTick.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit_BPM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit_VideoResyncOffset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit_VideoOffset.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit_MTCFullFrameInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTCSend_Stop_Data2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTCSend_Stop_Data1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTCSend_Stop_Channel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTCSend_Start_Data2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTCSend_Start_Data1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTCSend_Start_Channel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit_MTCSenderIsNotMIDIconform.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit_UseHighPrecisionMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MruEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit_SyncVideo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarControl2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit_SysExChannel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
