' Holds the designer-managed half of a partial DevExpress XtraForm: the fields for its toolbars,
' menus, navigation bar, panels, labels, pictures, list view, timer, image lists and context menu,
' plus a Dispose override that releases them. Every control field is declared WithEvents, so
' handler methods elsewhere in the class can attach to these objects with Handles clauses. Dispose
' frees the shared components container before handing off to the XtraForm base. Two plain private
' fields at the end carry per-form state and start as False and 0.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports ddx.functions
Imports ddx.msg
Imports ddx.vars
Imports ddx.Reg

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class winstartup
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container may be Nothing when the form created no container-owned components.
        ' Managed objects are released only when disposing is True; on the finalizer path (False)
        ' they may already be collected and must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last so the form's own window handle and child controls are released
        ' after the container's components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The BarManager owns every bar and bar item declared below and lays the bars out through the
    ''' four dock controls. An item without a manager is never shown on screen.
    ''' </summary>
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    ''' <summary>
    ''' A Bar holds links to bar items. The same item can be linked from more than one bar or
    ''' submenu, and a click on any link raises that item's ItemClick.
    ''' </summary>
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents BarButtonItem2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem4 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem6 As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A BarCheckItem flips its Checked state on each click. The check marks in the groups below
    ''' are independent of each other unless code keeps them in step.
    ''' </summary>
    Friend WithEvents BarCheckItem11 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' A BarSubItem opens a drop-down of linked items. Nesting these builds multi-level menus.
    ''' </summary>
    Friend WithEvents BarSubItem1 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem2 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem20 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem17 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem18 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem19 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem6 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem21 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem22 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem23 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem24 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem27 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem25 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem3 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarCheckItem1 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem2 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem3 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem12 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarSubItem4 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarCheckItem8 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem5 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem6 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem7 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem9 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarCheckItem10 As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents BarButtonItem16 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem5 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    ''' <summary>
    ''' BarStaticItem shows text or an image and takes no input. Its Caption is the usual way to
    ''' display status values.
    ''' </summary>
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' These four dock controls mark where the BarManager may dock bars on the form's top, bottom,
    ''' left and right edges.
    ''' </summary>
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarButtonItem15 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItem7 As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread while Enabled is True, so its handlers
    ''' can touch controls directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' An ImageList scales every image to its one ImageSize. Controls that use it refer to images
    ''' by index or key.
    ''' </summary>
    Friend WithEvents Listview1_IL As System.Windows.Forms.ImageList
    ''' <summary>
    ''' This menu opens only for controls whose ContextMenuStrip property points to it.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Dataview_IL As System.Windows.Forms.ImageList
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents NavBarControl1 As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroup1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem1 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem2 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem3 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem4 As DevExpress.XtraNavBar.NavBarItem
    ''' <summary>
    ''' This container hosts ordinary controls inside a navigation group, in place of a list of
    ''' NavBarItem links.
    ''' </summary>
    Friend WithEvents NavBarGroupControlContainer2 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents NavBarGroup2 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItem5 As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItem6 As DevExpress.XtraNavBar.NavBarItem
    ''' <summary>
    ''' DefaultLookAndFeel applies one skin to every DevExpress control that uses the default
    ''' look-and-feel settings, not only to this form.
    ''' </summary>
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    ''' <summary>
    ''' Because this list view is declared WithEvents, its events can be handled here like those of
    ''' the built-in controls.
    ''' </summary>
    Friend WithEvents RichListView1 As LidorSystems.IntegralUI.Lists.ListView
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BarButtonItem28 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolBtn_EnterReg As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolBtn_PlaceOrder As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ToolBtn_RecoverReg As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Being a Dim field, this Boolean is private to the class and starts as False.
    ''' </summary>
    Dim trialover As Boolean
    ''' <summary>
    ''' Being a Dim field, this Integer is private to the class and starts as 0.
    ''' </summary>
    Dim InstalledDate As Integer

End Class
