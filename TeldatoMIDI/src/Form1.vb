' These are the designer-side declarations of Form1's partial class. They cover the DevExpress
' editors, layout items, grids, bars and skin components it hosts, plus fields for timing, tap
' counting, video and timeline state, and three user32 window functions. Dispose releases the
' designer's component container before the base form tears itself down. Most fields are only
' declared here and get their values from code elsewhere in the partial class, so reference-type
' fields hold Nothing until they are assigned.
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports System.Timers
Imports System.Runtime.InteropServices
Imports Teldato.Aeon
Imports System.Windows.Forms
Imports System.Collections.Generic
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws, so the form's own handle and child controls are still released.
        Try
            ' When disposing is False the call comes from the finalizer, and managed components
            ' must not be touched then, so only an explicit Dispose frees the container; the
            ' Nothing check covers forms whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes last so the components are released while the form they belong
            ' to still exists.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any part of this partial class attach handlers with Handles clauses, and
    ''' reassigning one of these fields moves those handlers to the new instance. Friend keeps the
    ''' controls reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' The layout control positions every editor through the LayoutControlItem and
    ''' LayoutControlGroup fields below. Each item wraps one control, and groups nest items, so
    ''' moving a control means editing its item rather than the control's bounds.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TrackBarControl2 As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents TimeEdit2 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents TimeEdit1 As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents CheckButton1 As DevExpress.XtraEditors.CheckButton
    Friend WithEvents ComboBoxEdit2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' A tabbed group shows its child groups as tabs, and only the selected tab's items are visible
    ''' at a time.
    ''' </summary>
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SpinEdit4 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEdit3 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEdit2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEdit1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CheckEdit_SyncVideo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MruEdit1 As DevExpress.XtraEditors.MRUEdit
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CheckEdit_UseHighPrecisionMode As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CheckEdit_MTCSenderIsNotMIDIconform As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckButton2 As DevExpress.XtraEditors.CheckButton
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MTCSend_Start_Data2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MTCSend_Start_Data1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MTCSend_Start_Channel As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MTCSend_Stop_Data2 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MTCSend_Stop_Data1 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents MTCSend_Stop_Channel As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CheckEdit_MTCFullFrameInterval As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SpinEdit_VideoOffset As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlGroup11 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SpinEdit_VideoResyncOffset As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SpinEdit_SysExChannel As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SpinEdit_BPM As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CheckEdit_BeatTick As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CheckEdit_BeatIN As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A GridControl draws its data through an attached view; GridView1 and GridView2 are the views
    ''' that hold columns, so the column fields belong to a view, not to the control.
    ''' </summary>
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup9 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup12 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' A BindingSource sits between a data list and bound controls, passing along currency and
    ''' list-change notifications.
    ''' </summary>
    Friend WithEvents BPMSettingBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents colBPM As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are editor settings shared by grid cells, not live controls; a column uses
    ''' one as its in-place editor, so changing a repository item affects every cell that uses it.
    ''' </summary>
    Friend WithEvents RepositoryItemSpinEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents colStartTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTimeEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents CheckEdit_SendMIDIStartStop As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' DefaultLookAndFeel sets the skin and style that DevExpress controls use by default unless a
    ''' control overrides its own LookAndFeel.
    ''' </summary>
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents SimpleButton_BPM_TAP As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup13 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents MruEdit2 As DevExpress.XtraEditors.MRUEdit
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The BarManager owns the bars and their items; the four dock controls declared after it are
    ''' the edge areas of the form where its bars can dock.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' A SkinBarSubItem fills itself with the registered DevExpress skins and applies the one the
    ''' user picks.
    ''' </summary>
    Friend WithEvents SkinBarSubItem1 As DevExpress.XtraBars.SkinBarSubItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents CheckEdit_StopBPMonMTCStop As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Declaring this field WithEvents means its events can be handled with Handles clauses, and
    ''' assigning a new instance unhooks the handlers from the old one.
    ''' </summary>
    Private WithEvents midi As MidiFunctions

    Dim CurrentSliderPosition As Integer

    ''' <summary>
    ''' At class level Dim declares private fields. The Stopwatch and ArrayList references start as
    ''' Nothing and must be created before use, while the Double and Integer fields start at zero.
    ''' </summary>
    Dim BeatTickSendStopWatch As Stopwatch
    Dim BeatTickSendBPM As Double
    Dim BeatTickSendBPM10 As Double
    Dim BeatTickSendBPM10Count As Integer
    ''' <summary>
    ''' An ArrayList stores items as Object, so values read back from it need a cast or conversion.
    ''' </summary>
    Dim BeatTickSendList As ArrayList
    Dim BeatTickSendListInitialize As Object

    ''' <summary>
    ''' The full name is needed because both System.Timers and System.Windows.Forms are imported and
    ''' each defines a Timer. A System.Timers.Timer raises Elapsed on a thread-pool thread unless
    ''' SynchronizingObject is set, so a handler that touches controls must marshal back to the UI
    ''' thread.
    ''' </summary>
    Dim WithEvents UITimer As System.Timers.Timer
    ''' <summary>
    ''' A Short counter wraps past 32767 with an overflow exception under default checked
    ''' arithmetic, so code that only increments it needs to reset it.
    ''' </summary>
    Dim UITimerCounter1 As Short

    Dim WithEvents VideoWindow As VideoFrame

    ''' <summary>
    ''' Holds Nothing until a list is assigned; its element type is BPMSetting.
    ''' </summary>
    Dim BPMData As System.Collections.Generic.List(Of BPMSetting)

    ''' <summary>
    ''' A Boolean field starts as False, so saving is not suspended until code sets this flag.
    ''' </summary>
    Dim SuspendSaveVideoConfig As Boolean

    ''' <summary>
    ''' The two Long fields below match the Int64 type of Stopwatch.ElapsedTicks and
    ''' ElapsedMilliseconds, so stored readings are not truncated.
    ''' </summary>
    Dim TAPStopWatch As Stopwatch
    Dim TAPCounter As Long
    Dim TAPLastTime As Long

    Private Timeline As List(Of TimelineEntry)

    ''' <summary>
    ''' Win32 MoveWindow sets a window's position and size in one call. Coordinates are relative to
    ''' the parent's client area for a child window and to the screen for a top-level window.
    ''' Passing bRepaint True makes the window repaint after the move, and the Boolean result is
    ''' False on failure.
    ''' </summary>
    Public Declare Function MoveWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Boolean) As Boolean

    ''' <summary>
    ''' SetWindowLong writes one slot of a window's extra data chosen by nIndex, which is marshalled
    ''' as a 4-byte integer. The call returns the slot's previous value, and zero can mean either
    ''' failure or a previous value of zero.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetWindowLong")> _
    Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, <MarshalAs(UnmanagedType.I4)> ByVal nIndex As WindowLongFlags, ByVal dwNewLong As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' SetLastError is True so that, after a zero result, Marshal.GetLastWin32Error can tell a
    ''' failed call apart from a slot whose value really is zero.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetWindowLong", SetLastError:=True)> _
    Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, <MarshalAs(UnmanagedType.I4)> ByVal nIndex As WindowLongFlags) As Integer
    End Function

End Class
