' Runs a two-pane selection dialog. Elements of one or more element tables (Selat objects, one per
' tab when SelAts is set) are listed as available on the left and chosen into an ordered selected
' list on the right. The available side is shown as a list box, a checked ListView, or a hierarchy
' TreeView built on demand, optionally with a side ListView of the current node's items.
' Selections live in the current Selat and are reached through the Nse and Ise properties; every
' add or remove changes that array and the visible selected list at the same 1-based position.
' Buttons, double clicks, checks and drag and drop all lead to SelButton, SelAllButton and the
' AddSelection family, which branch on ISelMode.
Option Strict Off
Option Explicit On

Imports EvroVan
Imports EvroVan.GSubs
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms

Namespace MDA
''' <summary>
''' Most state lives in the current Selat. The form itself keeps drag, mode and layout flags, plus
''' the PNodes and LVPnodes lookups that tie tree nodes and side-list items back to element numbers
''' and levels.
''' </summary>
Public Class frmSelMenuS
Inherits System.Windows.Forms.Form
    Const Lb_SetHorizontalExtent As Short = &H194S
    ''' <summary>
    ''' Collection of element tables, one tab each; when Nothing, the form works on the single table
    ''' in Selat. Items are looked up both by 1-based index and by Desc, so each Desc must be a
    ''' unique key.
    ''' </summary>
    Public SelAts As Object
    ''' <summary>
    ''' Table currently shown. Nse, Ise and nearly every method read it, so it must be set before
    ''' Load; tab changes reassign it.
    ''' </summary>
    Public Selat As Object
    ''' <summary>
    ''' clsPNode records for tree nodes, keyed by the node's Tag ("ID" plus a number); ClearTree
    ''' replaces it with an empty collection.
    ''' </summary>
    Public PNodes As New Collection
    ''' <summary>
    ''' clsPNode records for lvAvlwTv items, keyed by the item's Tag.
    ''' </summary>
    Public LVPnodes As New Collection
    ''' <summary>
    ''' Counter for the keys of non-leaf side-list items. LoadAvl starts it at NElmt + 1 and each
    ''' use increments it first, so group keys never clash with element numbers 1 to NElmt.
    ''' </summary>
    Public LVwTVNode_Key As Integer
    ''' <summary>
    ''' 0 while an available list has focus, so Select adds; 1 while a selected list has focus, so
    ''' Select removes.
    ''' </summary>
    Dim ISelMode As Integer
    ''' <summary>
    ''' Set on mouse down, together with XMousePos, and cleared on mouse up or drop; MouseMove needs
    ''' both to start a drag.
    ''' </summary>
    Dim IMouseDown As Integer
    Dim XMousePos As Single
    ''' <summary>
    ''' Nonzero while a drag started from an available list is under way. Drop handlers use it to
    ''' tell an add-drag from other drags, and the selected lists' Enter handlers leave the mode
    ''' alone while it is set.
    ''' </summary>
    Dim IDragAvl As Integer
    ''' <summary>
    ''' Same as IDragAvl, for drags started from a selected list; the available lists' Enter
    ''' handlers keep remove mode while it is set.
    ''' </summary>
    Dim IDragSel As Integer
    ''' <summary>
    ''' Set while LoadAvl writes chkHier, so chkHier_CheckStateChanged ignores that change.
    ''' </summary>
    Dim InCode As Integer
    ''' <summary>
    ''' While 0, Resize_Redraw and SetHorzScl do nothing. It stays 0 until Load has chosen a table,
    ''' and again while modal dialogs are open.
    ''' </summary>
    Dim IActive As Integer
    ''' <summary>
    ''' Widest available title in pixels, measured in LoadAvl; it becomes the horizontal extent of
    ''' both list boxes.
    ''' </summary>
    Dim MaxTitWid As Integer
    ''' <summary>
    ''' Counter for the keys of non-leaf tree nodes; the top node takes NElmt + 1.
    ''' </summary>
    Dim TVNode_Key As Integer
    ''' <summary>
    ''' Tree node last made current by SetLastNode. SelectNode skips reloading lvAvlwTv for this
    ''' node, since its items are already shown.
    ''' </summary>
    Public NodeLast As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Shared item variable used as a loop variable by several methods; its value means nothing
    ''' between calls.
    ''' </summary>
    Dim lItem As System.Windows.Forms.ListViewItem
    Dim ILVHeading As Integer
    ''' <summary>
    ''' Set on mouse down on frmMid and cleared by the drop that moves it.
    ''' </summary>
    Dim IFrm2Drag As Integer
    ''' <summary>
    ''' 1 once the user has placed frmMid; OrgSelCtls then keeps its Left instead of centring it.
    ''' </summary>
    Dim IFrm2Set As Integer
    ''' <summary>
    ''' Set on mouse down on the splitter and cleared by its drop or by mouse up.
    ''' </summary>
    Dim ISplt2Drag As Integer
    ''' <summary>
    ''' 1 once the user has placed the splitter; OrgSelCtls then keeps its Left.
    ''' </summary>
    Dim ISplt2Set As Integer
    ''' <summary>
    ''' True once Load finishes; chkHier changes before that are ignored.
    ''' </summary>
    Public bLoaded As Boolean = False
    ''' <summary>
    ''' Cleared around programmatic check and list changes, so the ItemCheck and ItemChecked
    ''' handlers do not treat those as user picks. The helpers that clear it set it back to True,
    ''' not to its previous value.
    ''' </summary>
    Public bAddCheckHandle As Boolean = True
    ''' <summary>
    ''' 1 while SelectNode holds BeginUpdate on the selected list, so AddSelections and SelAllButton
    ''' do not open or close a nested update.
    ''' </summary>
    Public IBeginUpdate As Integer = 0
    ''' <summary>
    ''' True when the last mouse down on lvSel was the second click, so the check change raised by
    ''' that double click is ignored in ItemChecked.
    ''' </summary>
    Private bLVSel_DoubleClick As Boolean = False
    ''' <summary>
    ''' Raised by lvSel_ItemCheck and consumed in lvSel_ItemChecked, once the check state has
    ''' actually changed.
    ''' </summary>
    Private bLVSel_ItemCheck As Boolean = False
    Dim lvAvlwTv_Item_Index As Integer
    ''' <summary>
    ''' Raised by lvAvlwTv_ItemCheck on a new check; lvAvlwTv_ItemChecked runs the add and clears
    ''' it.
    ''' </summary>
    Dim blvAvlwTv_ItemCheck As Boolean = False
    ''' <summary>
    ''' True when the last mouse down on lvAvlwTv was the second click of a double click.
    ''' </summary>
    Dim blvAvlwTv_DoubleClick As Boolean = False
    Private Sub SelMenuS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim StrAct As String
        Dim Tab As TabPage
        StrAct = ""
        IActive = 0
        'clear the tab control of it's subcontrols(tab pages) before we add new ones!
        If TabStrip1.Controls.Count > 0 Then
            ' Tab pages are removed before new ones are added, so reloading does not duplicate
            ' tabs.
            For Each Tab In TabStrip1.Controls
                TabStrip1.Controls.Remove(Tab)
            Next Tab
        End If
        ' Without SelAts the form needs Selat; with neither set, it shows a message and closes.
        If SelAts Is Nothing Then
            If Selat Is Nothing Then
                MsgBox("SelAts Collection is not set.  Neither is SelAt Object.", MsgBoxStyle.Information, "Object not Set")
                Me.Close()
                Exit Sub
            Else
                Selat.SetCancel()
            End If
        Else
            ' Each table gets a tab captioned with its Desc. ISelat2Display is the 1-based tab to
            ' show first, so when the tab count reaches it that table's Desc is remembered.
            ' Example: ISelat2Display 2 with tables A, B, C remembers B.
            For Each Selat In SelAts.colEleTabs
                Tab = New TabPage(Selat.Desc)
                Tab.ToolTipText = "Select " & Plrl(Selat.Desc)
                TabStrip1.Controls.Add(Tab)

                Selat.SetCancel()

                If TabStrip1.Controls.Count = SelAts.ISelat2Display Then
                    StrAct = Selat.Desc
                End If
            Next Selat
            ' The loop leaves Selat on the last table, so the remembered one is looked up by Desc.
            ' If no tab matched, the last table stays current.
            If StrAct.Length > 0 Then
                Selat = SelAts(StrAct)
            End If
        End If


        'big enough to fit everything
        Me.Width = Screen.PrimaryScreen.Bounds.Width * 0.8
        ' Width and height are both 80 percent of the primary screen; a 1920 by 1080 screen gives
        ' 1536 by 864.
        Me.Height = Screen.PrimaryScreen.Bounds.Height * 0.8
        frmMain.BringToFront()


        clsSelMenuMod1.Form_Center(Me)
        ' InitTab lays out the panes while IActive is still 0; Resize_Redraw only does its work
        ' after IActive becomes 1 a few steps later.
        InitTab()
        btnHelp.Visible = Selat.IHelpOn
        btnExcel.Visible = Selat.ExcelOn
        btnMDAccess.Visible = Selat.bMDABtnVisible
        btnCalc.Visible = Selat.CalculationsOn
        IActive = 1
        Resize_Redraw()
        ' The selected list is loaded first, and LoadAvl then checks each available element
        ' against the current selections.
        LoadSel()
        LoadAvl()
        bLoaded = True
        If Not SelAts Is Nothing Then
            ' SelectTab is 0-based, hence the minus one.
            TabStrip1.SelectTab(SelAts.ISelat2Display - 1)
        End If
    End Sub
    Private Sub SelMenuS_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Reapplies horizontal extents and focus on each activation; SetHorzScl returns at once
        ' while IActive is 0.
        SetHorzScl()
    End Sub

    Private Sub SelMenuS_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The Cancel flag is read here and written back unchanged at the end. In between, the
        ' lists are emptied and WritHierF is called for every table whose bSaveHierInfo is set.
        Dim cancel As Short = eventArgs.Cancel

        lbSel.Items.Clear()
        lbAvl.Items.Clear()
        lvAvl.Items.Clear()
        PNodes = Nothing
        tvAvl.Nodes.Clear()
        If Not SelAts Is Nothing Then
            For Each Selat In SelAts.colEleTabs
                If Selat.bSaveHierInfo Then
                    Selat.WritHierF()
                End If
            Next Selat
        Else
            If Not Selat Is Nothing Then
                If Selat.bSaveHierInfo Then
                    Selat.WritHierF()
                End If
            End If
        End If
        eventArgs.Cancel = cancel
    End Sub

    Private Sub SelMenuS_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Resize_Redraw()
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        PrintAvail()
    End Sub
    ''' <summary>
    ''' OK commits only the current table, through SetSel(1). Cancel calls Cancel and
    ''' Unload_Renamed(1) on every table, or on Selat alone when there is no SelAts, and then closes
    ''' the form.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click, btnCancel.Click, btnHelp.Click
        Dim X As Integer
        If eventSender Is btnOK Then
            X = 1
            SetSel(X)
        ElseIf eventSender Is btnCancel Then
            If Not SelAts Is Nothing Then
                For Each Selat In SelAts.colEleTabs
                    Selat.Cancel()
                    Selat.Unload_Renamed(1)
                Next
            Else
                If Not Selat Is Nothing Then
                    Selat.Cancel()
                    Selat.Unload_Renamed(1)
                End If
            End If
            Me.Close()
        ElseIf eventSender Is btnHelp Then
            HP.HelpNamespace = Selat.Helpfile
            Help.ShowHelp(Me, HP.HelpNamespace, HelpNavigator.KeywordIndex, "Element Table")
        End If
    End Sub
    Private Sub cmdSelAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelAll.Click
        SelAllButton()
    End Sub

    Private Sub cmdDspAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDspAll.Click

        Dim IEle As Integer
        ' When the table is already whole, only a message is shown. Otherwise the available list
        ' is reset to every element in order (NElmt 4 gives IAvl 1, 2, 3, 4). ClearTree empties
        ' the available controls so that LoadAvl rebuilds them.
        If Selat.IFullTable Then
            MsgBox("All " & Plrl(Selat.Desc) & " are currently available for selecting.", MsgBoxStyle.Information, "Select " & Plrl(Selat.Desc))
        Else
            ' SetSel with 0 only shows the wait cursor; nothing is committed or closed.
            SetSel(0)
            Selat.NAvl = Selat.NElmt
            For IEle = 1 To Selat.NAvl
                Selat.IAvl(IEle) = IEle
            Next IEle
            Selat.IFullTable = True
            ClearTree()
            LoadAvl()
        End If
        Update_Info()
    End Sub

    Private Sub cmdCur_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCur.Click
        Dim N As Integer
        Dim IPos As Integer
        ' Narrows the available list to the current selections in their selected order. For
        ' example, Ise 7, 3 gives IAvl 7, 3 and NAvl 2. With nothing selected, only a message is
        ' shown.
        If Nse Then
            Selat.NAvl = Nse
            For N = 1 To Nse
                Selat.IAvl(N) = Ise(N)
            Next N
            Selat.IFullTable = False
            ClearTree()
            LoadAvl()
        Else
            MsgBox("No " & Plrl(Selat.Desc) & " are currently selected.", MsgBoxStyle.Information, "Select " & Plrl(Selat.Desc))
        End If
    End Sub

    Private Sub cmdSel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSel.Click
        SelButton()
    End Sub
    Private Sub cmdSrch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSrch.Click
        ' Opens the search menu at the button's centre; its items lead to mnuAttribute_Click and
        ' mnutitle_Click.
        SearchMenu.Show(cmdSrch, New Point(cmdSrch.Width \ 2, cmdSrch.Height \ 2))
    End Sub
    Private Sub cmdOrgiz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOrgiz.Click
        ReOrganize()
    End Sub
    Private Sub frmMid_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles frmMid.DragEnter
        Drag_Enter(e)
    End Sub
    Private Sub frmMid_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles frmMid.DragDrop
        ' e.X is a screen coordinate, so the form's Left is subtracted to place frmMid. IFrm2Set
        ' then keeps that position through later layouts.
        If IFrm2Drag Then
            frmMid.Left = e.X - Me.Left
            IFrm2Set = 1
            OrgSelCtls()
            IFrm2Drag = False
        End If
    End Sub
    Private Sub frmMid_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmMid.MouseDown
        IFrm2Drag = 1
        ' The drag carries only frmMid's X; the drop targets act on the flags, not on this data.
        frmMid.DoDragDrop(frmMid.Location.X, DragDropEffects.Move)
    End Sub
    Private Sub frmMid_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmMid.MouseUp
    End Sub
    Private Sub lbAvl_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbAvl.DoubleClick
        SelButton()
    End Sub
    Private Sub lbAvl_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbAvl.Enter
        If IDragSel = 0 Then
            ISelMode = 0
            cmdSel.Text = "&Select->"
            cmdSelAll.Text = "Select &All"
        End If
    End Sub
    Private Sub lbAvl_MouseDown(ByVal eventSender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbAvl.MouseDown
        IMouseDown = 1
        XMousePos = e.X
    End Sub
    Private Sub lbAvl_MouseMove(ByVal eventSender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbAvl.MouseMove
        ' ModifierKeys divided by the Shift value (&H10000) is 1 only when Shift alone is held. A
        ' drag starts with Shift, or after the mouse moves more than 10 pixels right toward the
        ' selected pane: with XMousePos 50, an X of 61 starts it.
        Dim KeyCode As Short = CShort(Control.ModifierKeys \ &H10000)
        If IMouseDown And (KeyCode = 1 Or e.X > XMousePos + 10) Then
            If IDragAvl = 0 Then
                IDragAvl = 1
                ' DoDragDrop blocks until the drop ends. IDragAvl stays set through it so the
                ' target knows the drag came from the available side; the drop or a mouse up
                ' clears it.
                lvAvl.DoDragDrop(lvAvl.SelectedItems, DragDropEffects.Move)
            End If
        End If
    End Sub
    Private Sub lbAvl_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lbAvl.MouseUp
        IMouseDown = 0
        IDragAvl = 0
    End Sub
    Private Sub lbAvl_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lbAvl.DragDrop
        ' A drag from a selected list dropped here in remove mode removes the highlighted
        ' selections through SelButton; a dropped frmMid is repositioned instead.
        If IDragSel Then
            If ISelMode = 1 Then SelButton()
            IDragSel = False
            IMouseDown = False
        ElseIf IFrm2Drag > 0 Then
            frmMid.Left = e.X - Me.Left
            IFrm2Set = 1
            OrgSelCtls()
            IFrm2Drag = False
        End If
    End Sub
    Private Sub lbAvl_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lbAvl.DragEnter
        Drag_Enter(e)
    End Sub
    Private Sub lvAvl_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvAvl.DoubleClick
        SelButton()
    End Sub
    Private Sub lvAvl_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvAvl.DragDrop
        If IDragSel Then
            If ISelMode = 1 Then SelButton()
            IDragSel = False
            IMouseDown = False
        ElseIf IFrm2Drag Then
            frmMid.Left = e.X - Me.Left
            IFrm2Set = 1
            OrgSelCtls()
            IFrm2Drag = False
        End If
    End Sub
    Private Sub lvAvl_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvAvl.Enter
        If IDragSel = 0 Then
            ISelMode = 0
            cmdSel.Text = "&Select->"
            cmdSelAll.Text = "Select &All"
        End If
    End Sub
    Private Sub lvAvl_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAvl.MouseDown
        IMouseDown = 1
        XMousePos = e.X
    End Sub
    Private Sub lvAvl_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAvl.MouseMove
        If IMouseDown And e.X > XMousePos + 10 Then
            If IDragAvl = 0 Then
                IDragAvl = 1
                lvAvl.DoDragDrop(lvAvl.SelectedItems, DragDropEffects.Move)
            End If
        End If
    End Sub
    Private Sub lvAvl_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAvl.MouseUp
        IMouseDown = 0
        IDragAvl = 0
    End Sub
    Private Sub lvAvl_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvAvl.ItemCheck
        ' ItemCheck fires before the state changes, so the transition is read from CurrentValue
        ' and NewValue. Checking adds the element behind row e.Index, which is IAvl(e.Index + 1)
        ' because lvAvl rows follow IAvl, at the GetSelAddPos position. Unchecking finds the
        ' selected row with the same "ID" tag and removes it at that 1-based position.
        If bAddCheckHandle Then
            If e.CurrentValue = CheckState.Unchecked And e.NewValue = CheckState.Checked Then
                Dim NewPos As Integer
                GetSelAddPos(NewPos)
                AddSelection(Selat.IAvl(e.Index + 1), NewPos, True)
            ElseIf e.CurrentValue = CheckState.Checked And e.NewValue = CheckState.Unchecked Then
                Dim tag As String = sender.Items(e.Index).tag
                For Each lItem In lvSel.Items
                    If lItem.Tag = tag Then
                        Selat.RemSel(lItem.Index + 1)
                        lItem.Remove()
                        Exit For
                    End If
                Next
            End If
            Update_Info()
        End If
    End Sub
    Private Sub lvAvl_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvAvl.DragEnter
        Drag_Enter(e)
    End Sub
    Private Sub tvAvl_Collapse(ByVal eventSender As System.Object, _
    ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvAvl.AfterCollapse
        ' In split mode, collapsing the current node makes it current again through SetLastNode.
        ' ImageIndex 0 marks closed groups, 1 open groups and 3 leaves throughout the form.
        If Selat.ISepNodesLeaves Then
            If e.Node.IsSelected Then
                SetLastNode(e.Node)
            End If
        End If
        e.Node.ImageIndex = 0
    End Sub
    Private Sub tvAvl_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tvAvl.DoubleClick
        SelButton()
    End Sub
    Private Sub tvAvl_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvAvl.DragDrop
        ' Besides frmMid, the splitter can be dropped here. Its Left is the screen X less the
        ' form's Left and twice frmAvl's Left, and ISplt2Set keeps that place. Moving frmMid
        ' clears ISplt2Set.
        If IDragSel Then
            If ISelMode = 1 Then SelButton()
            IDragSel = 0
            IMouseDown = False
        ElseIf IFrm2Drag Then
            frmMid.Left = e.X - Me.Left
            IFrm2Set = 1
            ISplt2Set = 0
            OrgSelCtls()
            IFrm2Drag = False
        ElseIf ISplt2Drag Then
            Splt.Left = e.X - (Me.Left + 2 * frmAvl.Left)
            ISplt2Set = 1
            OrgSelCtls()
            ISplt2Drag = False
        End If
    End Sub
    Private Sub tvAvl_Expand(ByVal eventSender As System.Object, _
    ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvAvl.BeforeExpand
        ' Children are built just before a node opens: Expand replaces the first, temporary child
        ' with the real level, then the node is marked open and made current.
        Cursor.Current = Cursors.WaitCursor
        Expand(e.Node, 0)
        e.Node.ImageIndex = 1
        SetLastNode(e.Node)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub tvAvl_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tvAvl.Enter

        If IDragSel = 0 Then
            ISelMode = 0
            cmdSel.Text = "&Select->"
            cmdSelAll.Text = "Select &All"
        End If
    End Sub
    Private Sub tvAvl_MouseDown(ByVal eventSender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvAvl.MouseDown
        Dim x_tn As System.Windows.Forms.TreeNode
        ' A press on a node makes it current at once (in split mode its leaves load into lvAvlwTv)
        ' before any drag can start.
        x_tn = Me.tvAvl.GetNodeAt(e.X, e.Y)

        If x_tn IsNot Nothing Then
            SetLastNode(x_tn)
        End If

        IMouseDown = 1
        XMousePos = e.X
    End Sub
    Private Sub tvAvl_MouseMove(ByVal eventSender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvAvl.MouseMove
        Dim KeyCode As Short = CShort(Control.ModifierKeys \ &H10000)
        If IMouseDown And (KeyCode = 1 Or e.X > XMousePos + 10) Then
            If IDragAvl = 0 Then
                IDragAvl = 1
                ' Tree drags carry the selected node.
                tvAvl.DoDragDrop(tvAvl.SelectedNode, DragDropEffects.Move)
            End If
        End If
    End Sub
    Private Sub tvAvl_MouseUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvAvl.MouseUp
        IMouseDown = 0
        IDragAvl = 0
    End Sub
    Private Sub tvAvl_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvAvl.DragEnter
        Drag_Enter(e)
    End Sub
    Private Sub lvAvlwTv_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvAvlwTv.DoubleClick
        ' SelButton_NoCheck keeps the checks set by SelectLVwTV from re-entering the check
        ' handlers; the double-click flag is cleared afterwards.
        SelButton_NoCheck()
        blvAvlwTv_DoubleClick = False
    End Sub
    Private Sub lvAvlwTv_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvAvlwTv.DragDrop
        If IDragSel Then
            If ISelMode = 1 Then SelButton()
            IDragSel = 0
            IMouseDown = 0
        ElseIf IFrm2Drag Then
            frmMid.Left = e.X - Me.Left
            IFrm2Set = 1
            OrgSelCtls()
            IFrm2Drag = 0
        ElseIf ISplt2Drag Then
            Splt.Left = e.X - (Me.Left + 2 * frmAvl.Left)
            ISplt2Set = 1
            OrgSelCtls()
            ISplt2Drag = 0
        End If
    End Sub
    Private Sub lvAvlwTv_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvAvlwTv.Enter
        If IDragSel = 0 Then
            ISelMode = 0
            cmdSel.Text = "&Select->"
            cmdSelAll.Text = "Select &All"
            ' Clearing the tree selection makes SelButton take the SelectLVwTV path, which works
            ' from the checked or highlighted side-list items.
            tvAvl.SelectedNode = Nothing

        End If
    End Sub
    Private Sub lvAvlwTv_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvAvlwTv.ItemChecked
        ' ItemChecked fires after the state has changed, so the add flagged by ItemCheck runs
        ' here, where SelectLVwTV can see the new check. It is skipped during a double click,
        ' which the DoubleClick handler covers, and while bAddCheckHandle is cleared.
        If Not blvAvlwTv_DoubleClick Then
            If bAddCheckHandle Then
                If blvAvlwTv_ItemCheck Then
                    SelButton_NoCheck() 'Execute SelButton without
                    'triggering the Item_Check event again
                    blvAvlwTv_ItemCheck = False
                End If
            End If
        End If
    End Sub
    Private Sub lvAvlwTv_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAvlwTv.MouseDown
        IMouseDown = 1
        XMousePos = e.X
        ' e.Clicks is 2 on the second press of a double click.
        blvAvlwTv_DoubleClick = IIf(e.Clicks.Equals(2), True, False)
    End Sub
    Private Sub lvAvlwTv_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAvlwTv.MouseMove
        If IMouseDown And e.X > XMousePos + 10 Then
            If IDragAvl = 0 Then
                IDragAvl = 1
                lvAvlwTv.DoDragDrop(lvAvlwTv.SelectedItems, DragDropEffects.Move)

            End If
        End If
    End Sub
    Private Sub lvAvlwTv_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvAvlwTv.MouseUp
        IMouseDown = 0
        IDragAvl = 0
    End Sub
    Private Sub lvAvlwTv_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvAvlwTv.DragEnter
        Drag_Enter(e)
    End Sub
    Private Sub lvAvlwTv_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvAvlwTv.ItemCheck
        lvAvlwTv_Item_Index = e.Index
        If bAddCheckHandle Then
            ' Checking only raises a flag, because the item is not yet checked at this point;
            ' unchecking removes the selection at once.
            If e.CurrentValue = CheckState.Unchecked And e.NewValue = CheckState.Checked Then
                blvAvlwTv_ItemCheck = True
            ElseIf e.CurrentValue = CheckState.Checked And e.NewValue = CheckState.Unchecked Then
                ' The element number follows "ID" in the tag: "ID42" gives 42. Its 1-based
                ' position in Ise is found, and RemSel plus the matching row of the visible
                ' selected list are removed at that position.
                Dim Ele As Integer = CInt(sender.Items(e.Index).tag.ToString.Substring(2))
                Dim N As Integer
                For N = 1 To Nse
                    If Ise(N) = Ele Then
                        Selat.RemSel(N)
                        If Selat.ILVAvail Then
                            lvSel.Items(N - 1).Remove()
                        Else
                            lbSel.Items.RemoveAt(N - 1)
                        End If
                        Exit For
                    End If
                Next
                Update_Info()
            End If
        End If
    End Sub
    Private Sub lbSel_MouseDown(ByVal eventSender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbSel.MouseDown
        IMouseDown = 1
        XMousePos = e.X
    End Sub
    Private Sub lbSel_MouseMove(ByVal eventSender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbSel.MouseMove
        Dim KeyCode As Short = CShort(Control.ModifierKeys \ &H10000)

        ' Selected-list drags start with Shift, or after the mouse moves more than 10 pixels left
        ' toward the available pane.
        If IMouseDown And (KeyCode = 1 Or e.X < XMousePos - 10) Then
            If IDragSel = False Then
                IDragSel = 1
                lbSel.DoDragDrop(lbSel.SelectedItems, DragDropEffects.Move)
            End If
        End If
    End Sub
    Private Sub lbSel_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lbSel.MouseUp
        IMouseDown = 0
        IDragSel = 0
    End Sub
    Private Sub lbSel_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbSel.DoubleClick
        SelButton()
    End Sub
    Private Sub lbSel_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lbSel.DragDrop
        Dim IInsertPos As Integer
        Dim N As Integer
        Dim II As Integer
        Dim NSel As Integer
        Dim IChgItm As Integer
        Dim I2Move() As Integer
        Dim IItemHeight As Integer = lbSel.ItemHeight
        ' A drag from the available side in add mode is handed to SelButton. Otherwise the
        ' highlighted selected rows move as one block to the drop row, and both lbSel and Ise are
        ' reordered.
        If IDragAvl Then
            If ISelMode = 0 Then
                SelButton()
                IDragAvl = 0
            Else
                ' Drop row, 1-based, from the list's own Y of the drop point, the 14-pixel row height
                ' and the first row shown. For example an offset of 35 unscrolled gives 35\14+1 = 3;
                ' a row past the end becomes Count+1, which appends.
                IChgItm = lbSel.PointToClient(New Point(e.X, e.Y)).Y \ IItemHeight + lbSel.TopIndex + 1
                If IChgItm > lbSel.Items.Count Then IChgItm = lbSel.Items.Count + 1
                'count selected rows--unselect those items that follow the first selected items:
                NSel = 0
                For II = 1 To lbSel.Items.Count
                    If lbSel.GetSelected(II - 1) Then
                        NSel = NSel + 1
                    End If
                Next II
                ' I2Move holds the moved block first, then the rows that sat at or after the drop
                ' point.
                ReDim I2Move(NSel + Nse)
                NSel = 0
                ' A zero marks a moved element and a negative value marks an unmoved one at or
                ' after the drop row, which relies on Ise holding positive element numbers. Trace:
                ' Ise a,b,c,d,e, rows 2 and 4 highlighted, drop row 4. Then b and d go to I2Move
                ' and become 0, and e becomes -e.
                For IInsertPos = 1 To Nse
                    If lbSel.GetSelected(IInsertPos - 1) Then
                        'This IInsertPos is slightly differnt in meaning but uses same variable to save space.
                        NSel = NSel + 1
                        I2Move(NSel) = Ise(IInsertPos)
                        Ise(IInsertPos) = 0
                    ElseIf IInsertPos >= IChgItm Then
                        Ise(IInsertPos) = -Ise(IInsertPos)
                    End If
                Next IInsertPos
                ' Each moved row above the drop row disappears from the list, so the drop row
                ' shifts up by one for each. In the trace, one zero lies above row 4, so the drop
                ' row becomes 3.
                For IInsertPos = 1 To IChgItm - 1
                    If Ise(IInsertPos) = 0 Then
                        IChgItm = IChgItm - 1
                    End If
                Next IInsertPos
                'remove negative numbers and the selected items
                For N = Nse To 1 Step -1
                    ' Only rows marked 0 are removed from the list; in the trace, lbSel becomes
                    ' a,c,e.
                    If Ise(N) = 0 Then
                        lbSel.Items.RemoveAt(N - 1)
                    End If
                Next
                'insert selected items in proper position
                For IInsertPos = NSel To 1 Step -1
                    ' Inserting from last to first at the same index keeps the block in its
                    ' original order. In the trace, d and then b go in at index 2, giving
                    ' a,c,b,d,e.
                    lbSel.Items.Insert(IChgItm - 1, Selat.Display(I2Move(IInsertPos)))
                Next IInsertPos
                'set negative numbers to positive numbers
                For IInsertPos = 1 To Nse
                    If Ise(IInsertPos) < 0 Then
                        NSel = NSel + 1
                        I2Move(NSel) = Math.Abs(Ise(IInsertPos))
                    End If
                Next IInsertPos
                ' Ise is compacted to the unmoved rows before the drop point, then the moved
                ' block, then the rows that had been at or after it. In the trace this gives a,c
                ' then b,d,e, which matches the list.
                N = 0
                'copy into global array
                For IInsertPos = 1 To Nse
                    If Ise(IInsertPos) > 0 Then
                        N = N + 1
                        Ise(N) = Ise(IInsertPos)
                    End If
                Next IInsertPos
                For IInsertPos = 1 To NSel
                    N = N + 1
                    Ise(N) = I2Move(IInsertPos)
                Next IInsertPos
            End If
            IDragAvl = False
            IMouseDown = False
        ElseIf IFrm2Drag Then
            frmMid.Left = e.X - Me.Left
            IFrm2Set = 1
            OrgSelCtls()
            IFrm2Drag = False
        End If
    End Sub
    Private Sub lbSel_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lbSel.Enter
        If IDragAvl = 0 Then
            ISelMode = 1
            cmdSel.Text = "<-Re&move"
            cmdSelAll.Text = "Remove&All"
        End If
    End Sub
    Private Sub lbSel_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lbSel.DragEnter
        Drag_Enter(e)
    End Sub
    Private Sub lvSel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvSel.DoubleClick
        SelButton_NoCheck()
        bLVSel_DoubleClick = False
    End Sub
    Private Sub lvSel_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvSel.DragDrop
        Dim IInsertPos As Integer
        Dim N As Integer
        Dim II As Integer
        Dim NSel As Integer
        Dim IChgItm As Integer
        Dim I2Move() As Integer
        Dim IItemHeight As Integer
        If IDragAvl Then
            ' Same block reorder as the lbSel drop, but on lvSel; reinserted rows get their
            ' display text, image 3 and "ID" tag back.
            If ISelMode = 0 Then
                SelButton()
                IDragAvl = 0
            Else
                'retrieve Item height from lvSel listitem
                IItemHeight = lvSel.Items(0).GetBounds(ItemBoundsPortion.Entire).Height
                ' Row height and offset come from the first item, so rows count from the top of
                ' the first row. Example: first row top 20, height 17 and a drop at client Y 60
                ' give (60 - 20) \ 17 + 1 = 3. At least one item must exist.
                IChgItm = (lvSel.PointToClient(New Point(e.X, e.Y)).Y - lvSel.Items(0).Bounds.Top) \ IItemHeight + 1
                If IChgItm > lvSel.Items.Count Then IChgItm = lvSel.Items.Count + 1
                'count selected rows--unselect those items that follow the first selected items:
                NSel = 0
                For II = 1 To lvSel.Items.Count
                    If lvSel.Items(II - 1).Selected Then
                        NSel = NSel + 1
                    End If
                Next II
                ReDim I2Move(NSel + Nse)
                NSel = 0
                For IInsertPos = 1 To Nse
                    If lvSel.Items(IInsertPos - 1).Selected Then
                        'This IInsertPos is slightly differnt in meaning but uses same variable to save space.
                        NSel = NSel + 1
                        I2Move(NSel) = Ise(IInsertPos)
                        Ise(IInsertPos) = 0
                    ElseIf IInsertPos >= IChgItm Then
                        Ise(IInsertPos) = -Ise(IInsertPos)
                    End If


                Next IInsertPos
                For IInsertPos = 1 To IChgItm - 1
                    If Ise(IInsertPos) = 0 Then
                        IChgItm = IChgItm - 1
                    End If
                Next IInsertPos
                'remove negative numbers and the selected items
                For N = Nse To 1 Step -1
                    If Ise(N) = 0 Then
                        lvSel.Items(N - 1).Remove()
                    End If
                Next
                'insert selected items in proper position
                For IInsertPos = NSel To 1 Step -1
                    ' Math.Max keeps the insert index at 0 or above when the drop lands above the
                    ' first row.
                    lItem = lvSel.Items.Insert(Math.Max(IChgItm - 1, 0), Selat.Display(I2Move(IInsertPos)))
                    lItem.Text = Selat.GetAtDesc(I2Move(IInsertPos), Selat.IAtrDspP(1))
                    lItem.ImageIndex = 3
                    lItem.Tag = "ID" & I2Move(IInsertPos)
                Next IInsertPos
                'set negative numbers to positive numbers
                For IInsertPos = 1 To Nse
                    If Ise(IInsertPos) < 0 Then
                        NSel = NSel + 1
                        I2Move(NSel) = Math.Abs(Ise(IInsertPos))
                    End If
                Next IInsertPos
                N = 0
                'copy into global array
                For IInsertPos = 1 To Nse
                    If Ise(IInsertPos) > 0 Then
                        N = N + 1
                        Ise(N) = Ise(IInsertPos)
                    End If
                Next IInsertPos
                For IInsertPos = 1 To NSel
                    N = N + 1
                    Ise(N) = I2Move(IInsertPos)
                Next IInsertPos
            End If
            IDragAvl = False
            IMouseDown = False
        ElseIf IFrm2Drag Then
            frmMid.Left = e.X - Me.Left
            IFrm2Set = 1
            OrgSelCtls()
            IFrm2Drag = False
        End If
    End Sub
    Private Sub lvSel_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvSel.Enter
        If IDragAvl = 0 Then
            ' Entering lvSel switches to remove mode unless an add-drag is arriving.
            IMouseDown = 0
            SetRemove()
        End If
    End Sub
    Private Sub lvSel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvSel.Click, lvSel.SelectedIndexChanged
        ' Clicking or highlighting in lvSel also switches to remove mode.
        SetRemove()
    End Sub
    Private Sub SetRemove()
        ISelMode = 1
        cmdSel.Text = "<-Re&move"
        cmdSelAll.Text = "Remove&All"
    End Sub
    Private Sub lvSel_MouseDownEvent(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvSel.MouseDown
        IMouseDown = 1
        XMousePos = e.X
        bLVSel_DoubleClick = IIf(e.Clicks.Equals(2), True, False)
    End Sub
    Private Sub lvSel_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvSel.MouseMove
        If IMouseDown = 1 And e.X < XMousePos - 10 Then
            If IDragSel = 0 Then
                IDragSel = 1

                lvSel.DoDragDrop(lvSel.SelectedItems, DragDropEffects.Move)
            End If
        End If
    End Sub
    Private Sub lvSel_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvSel.MouseUp
        IMouseDown = False
        IDragSel = False
    End Sub
    Private Sub lvSel_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvSel.ItemChecked
        ' A check change on lvSel runs SelButton with check handling off, in whatever mode is
        ' current. lvSel_ItemCheck only raises the flag, because the state has not yet changed
        ' when it fires.
        If Not bLVSel_DoubleClick Then
            If bAddCheckHandle Then
                If bLVSel_ItemCheck Then
                    SelButton_NoCheck() 'Execute SelButton without
                    'triggering the Item_Check event again??
                    bLVSel_ItemCheck = False
                End If
            End If
        End If
    End Sub
    Private Sub lvSel_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvSel.DragEnter
        Drag_Enter(e)
    End Sub
    Private Sub lvSel_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvSel.ItemCheck
        bLVSel_ItemCheck = True
    End Sub
    Sub mnuAttribute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SearchByAtt.Click
        Dim IRtn As Integer
        Dim ICancel As Integer
        Dim AttrbCtrl As New frmAttrbutF
        ' Attribute search is a modal dialog, and IActive is 0 while it is open. Retrn passes back
        ' the new available count and a cancel flag. A count of 0 leaves the lists as they are;
        ' otherwise the available controls are rebuilt as a subset of NAvl = IRtn.
        IActive = 0
        AttrbCtrl.Setup(Selat)
        AttrbCtrl.ShowDialog()
        AttrbCtrl.Retrn(IRtn, Selat, ICancel)
        IActive = 1
        If ICancel = 0 Then
            If IRtn = 0 Then
                MsgBox("No current selections here.", MsgBoxStyle.Information, "Select " & Selat.Desc)
            Else
                ClearTree()
                Selat.NAvl = IRtn
                Selat.IFullTable = False
                LoadAvl()
            End If
        End If
    End Sub
    Sub mnutitle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SearchByName.Click
        IActive = 0
        Dim fTitSrch As New TitSrch
        fTitSrch.Setup(Selat, Me)
        fTitSrch.ShowDialog()
        IActive = 1
        ' Title search writes into Selat; the available controls are rebuilt unless the dialog's
        ' IModalCancel is set.
        If Selat.IModalCancel = 0 Then
            ClearTree()
            LoadAvl()
        End If
    End Sub
    Private Sub Splt_MouseDown(ByVal eventSender As System.Object, _
    ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Splt.MouseDown
        ' The splitter drag carries only its X; tvAvl and lvAvlwTv drops place it, and mouse up
        ' clears the flag.
        ISplt2Drag = 1
        Splt.DoDragDrop(Splt.Location.X, DragDropEffects.Move)
    End Sub
    Private Sub Splt_MouseUp(ByVal eventSender As System.Object, _
    ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Splt.MouseUp
        ISplt2Drag = False
    End Sub
    Sub TabStrip1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabStrip1.Click

        ' Tab captions are table Descs and double as SelAts keys; the table is reloaded only when
        ' the clicked tab is not already current.
        If Selat IsNot SelAts(TabStrip1.SelectedTab.Text) Then

            SetSel(0)
            LoadTab()
        End If
    End Sub
    Private Sub chkHier_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkHier.CheckStateChanged
        ' Switches between tree and flat display: |1 - IHierOn| maps 1 to 0 and 0 to 1. It is
        ' ignored while LoadAvl sets the box (InCode) and before Load ends.
        If InCode = 0 And bLoaded = True Then
            SetSel(0)
            Selat.IHierOn = Math.Abs(1 - Selat.IHierOn)
            OrgSelCtls()
            LoadAvl()
        End If
    End Sub
    ''' <summary>
    ''' Fills a tree node's children the first time it is opened. A group that is not yet expanded
    ''' has one temporary child, which is removed along with its PNodes record. GetParents then
    ''' fills Parent_Inx by level, and Selat.PartHier adds the real children at the next level,
    ''' provided the node's level does not exceed NHicLev. IFullExpand is passed through; SelectNode
    ''' passes 1.
    ''' </summary>
    Public Sub Expand(ByRef Node As System.Windows.Forms.TreeNode, ByRef IFullExpand As Integer)
        ' Indexed by hierarchy level, 0 to NAtFlds + 1.
        Dim Parent_Inx(Selat.NAtFlds + 1) As Integer
        Dim ILev As Integer
        Dim PNode As clsPNode
        PNode = PNodes.Item(Node.Tag.ToString)
        If Not (PNode.IExpanded Or PNode.Leaf) Then
            If Node.GetNodeCount(False) Then
                PNodes.Remove(Node.FirstNode.Tag)
                Node.FirstNode.Remove()
            End If
            GetParents(Node, Parent_Inx, ILev)
            If ILev <= Selat.NHicLev Then
                Selat.PartHier(Node, Parent_Inx, ILev + 1, IFullExpand, 1)
            End If
            tvAvl.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Adds a child under ParentNode and registers its clsPNode under the same key. A leaf with an
    ''' element number is keyed "ID" plus that number, so element 7 gives "ID7" with image 3. Any
    ''' other node takes the next TVNode_Key: with NElmt 50, the top node is "ID51" and its first
    ''' temporary child "ID52". Collection.Add rejects a repeated key, so an element can appear as a
    ''' leaf only once.
    ''' </summary>
    Public Function CreateTNode(ByRef ParentNode As System.Windows.Forms.TreeNode, ByRef ILev As Integer, ByRef Leaf As Integer, ByRef IEleNum As Integer, ByRef strTitle As String, ByRef ParentIndex As Integer) As System.Windows.Forms.TreeNode
        Dim Tnode As TreeNode
        Dim Pnode As clsPNode
        Dim Key As String

        Tnode = ParentNode.Nodes.Add(strTitle)

        If Leaf And IEleNum > 0 Then
            Key = "ID" & IEleNum

            Tnode.ImageIndex = 3
        Else
            TVNode_Key = TVNode_Key + 1
            Key = "ID" & TVNode_Key.ToString
            Tnode.ImageIndex = 0
        End If
        Tnode.Tag = Key
        Pnode = CreatePNode(ILev, Leaf, IEleNum, ParentIndex, Tnode)
        PNodes.Add(Pnode, Key)
        CreateTNode = Tnode

    End Function
    ''' <summary>
    ''' Packs level, leaf flag, element, parent index and a tree node into a new record with
    ''' IExpanded 0. Tree nodes pass themselves as the node, while CreateLVwTVNode passes the parent
    ''' tree node; SelectLVwTVItem relies on the latter.
    ''' </summary>
    Public Function CreatePNode(ByRef ILev As Integer, ByRef Leaf As Integer, ByRef IEleNum As Integer, ByRef ParentIndex As Integer, ByRef ParentNode As TreeNode) As clsPNode
        Dim Pnode As New clsPNode
        With Pnode
            .Level = ILev
            .Leaf = Leaf
            .Ele = IEleNum
            .IExpanded = 0
            .ParentIndex = ParentIndex
            .ParentNode = ParentNode
        End With

        CreatePNode = Pnode
    End Function
    ''' <summary>
    ''' Adds one item to lvAvlwTv. Leaves get the full attribute row, a check when already selected
    ''' and the tag "ID" plus the element. Groups show the attribute at sort level ILev and take the
    ''' next LVwTVNode_Key. The record's ParentIndex is the number after "ID" in ParentKey, so
    ''' "ID57" gives 57.
    ''' </summary>
    Public Sub CreateLVwTVNode(ByRef ILev As Integer, ByRef Leaf As Integer, ByRef IEleNum As Integer, ByRef ParentKey As String, ParentNode As TreeNode, bAddCheck As Boolean)
        Dim PNode As clsPNode
        Dim lItem As ListViewItem
        If Leaf Then
            lItem = CreateLVItemforIEle(IEleNum)
            If bAddCheck And Selat.IseF(IEleNum) Then
                lItem.Checked = True
            End If
            lItem.Tag = "ID" & IEleNum.ToString
        Else
            lItem = New ListViewItem(CStr(Selat.AtDesc(IEleNum, Selat.IAtrSrtP(ILev), 0)), 0)
            LVwTVNode_Key = LVwTVNode_Key + 1
            lItem.Tag = "ID" & LVwTVNode_Key.ToString
        End If

        AddLvItemNoCheck(lvAvlwTv, lItem)

        PNode = CreatePNode(ILev, Leaf, IEleNum, Val(ParentKey.Substring(2)), ParentNode)
        LVPnodes.Add(PNode, lItem.Tag)

    End Sub
    ''' <summary>
    ''' At the deepest sort level (ILev = NAtrSrt) one column is added per display attribute, with
    ''' width 0 from the fresh ColWdth array. Above that level a single column is titled by that
    ''' level's sort attribute. Either way the widths are then fitted to the headers.
    ''' </summary>
    Public Sub MakeLVHeading(ByRef ILev As Integer, ByRef lv As System.Windows.Forms.ListView)
        Dim NCols As Integer
        Dim ICol As Integer
        Dim ColWdth() As Integer
        ReDim ColWdth(Selat.NAtrDsp)
        lv.Columns.Clear()
        If ILev = Selat.NAtrSrt Then
            For ICol = 1 To Selat.NAtrDsp
                lv.Columns.Add(Selat.AtFldTit(Selat.IAtrDspP(ICol)), ColWdth(ICol), HorizontalAlignment.Left)
            Next ICol
        Else
            lv.Columns.Add(Selat.AtFldTit(Selat.IAtrSrtP(ILev)), -2, HorizontalAlignment.Left)
        End If
        lv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub
    Private Sub ReOrganize()
        ' Runs the hierarchy order dialog; IRtn stays 1 on cancel and nothing changes. When Selat
        ' reports IChanged, the layout, the available controls and the selected list are rebuilt
        ' before LoadAvl. Otherwise LoadAvl refills only controls that are already empty.
        Dim IRtn As Integer
        SetSel(0)
        HierSetup(IRtn)
        If IRtn <> 1 Then
            If Selat.IChanged Then
                SelMenuS_Resize(Me, New System.EventArgs())
                ClearTree()
                LoadSel()
            End If
            LoadAvl()
        End If
    End Sub
    Private Sub Resize_Redraw()
        Dim IFrmHt As Integer
        Dim DHt As Integer
        Dim HMarg As Integer
        Dim ITabHig As Integer
        Dim II As Integer
        ' Lays the tab control over the client area and frmMain below the tab headers, then lays
        ' out the panes and buttons. Margins scale with frmMain: a height of 800 gives DHt 20 and
        ' HMarg 10.
        If IActive = 1 Then
            DHt = frmMain.Height * 0.025
            HMarg = DHt \ 2

            TabStrip1.SetBounds(Me.ClientRectangle.Left, Me.ClientRectangle.Top, Me.ClientRectangle.Width, Me.ClientRectangle.Height)

            ITabHig = 0
            If TabStrip1.Controls.Count > 0 Then
                ITabHig = TabStrip1.GetTabRect(0).Height
            End If

            frmMain.SetBounds(0, ITabHig, TabStrip1.Width, TabStrip1.Height - ITabHig)
            frmMain.BringToFront()


            OrgSelCtls()

            ' II is the number of buttons to centre, 2 plus IHelpOn. With IHelpOn 1, button width
            ' 75 and HMarg 10, the row is 3*75 + 2*10 = 245 wide, so on a frmMain 1000 wide btnOK
            ' starts at 377.
            II = 2 + Selat.IHelpOn
            btnOK.Left = (frmMain.Width - (II * btnOK.Width + (II - 1) * HMarg)) \ 2
            btnCancel.Left = btnOK.Left + btnOK.Width + HMarg
            btnHelp.Left = btnCancel.Left + btnOK.Width + HMarg

            ProgressBar1.Left = 0
            ProgressBar1.Width = frmMain.Width
            ProgressBar1.Top = 0
            ProgressBar1.Height = DHt

            SetHorzScl()
        End If
    End Sub
    ''' <summary>
    ''' Fills the available view for the current mode: a tree when IHierOn is set, a ListView when
    ''' ILVAvail is set, otherwise a list box. Each branch builds only when its control is empty, so
    ''' callers run ClearTree first to force a rebuild. With NAvl 0 nothing is filled, but headings
    ''' and counts are still refreshed.
    ''' </summary>
    Sub LoadAvl()
        Dim ISelAvl As Integer
        Dim I4000 As Integer
        Dim MODEL_START As Integer
        Dim I1 As Integer
        Dim Tnode As System.Windows.Forms.TreeNode
        Dim fTopNode As System.Windows.Forms.TreeNode
        Dim PNode As clsPNode
        Dim NFnd As Integer
        Dim IRecf As Integer
        Dim Title As String
        Dim TStr As String
        Dim ILev As Integer
        Dim Leaf As Integer
        Dim IEleNum As Integer
        Dim ParentIndex As Integer
        Cursor.Current = Cursors.WaitCursor


        ' Side-list group keys restart above the element numbers each time the view loads.
        LVwTVNode_Key = Selat.NElmt + 1
        If Selat.NAvl Then
            If Selat.IHierOn Then
                ' CreatePartHier may switch IHierOn off, in which case the flat branches below
                ' take over.
                Selat.CreatePartHier()
                If Selat.IHierOn = 0 Then
                    MsgBox("Please specify the Hierarchical Organization.", MsgBoxStyle.Information, "No Organization specified")
                End If
            End If
            ' InCode stops chkHier_CheckStateChanged from treating this assignment as a user
            ' toggle.
            InCode = 1
            chkHier.CheckState = Selat.IHierOn
            InCode = 0
            If Selat.IHierOn Then
                If tvAvl.Nodes.Count = 0 Then
                    Label3.Text = "Loading Treeview..."
                    Label3.Refresh()
                    TVNode_Key = Selat.NElmt + 1

                    ' Only the top node and one temporary child are made here, and the child gives
                    ' the top node an expand glyph. fTopNode.Expand raises BeforeExpand, whose
                    ' Expand call swaps the child for the first real level. The top record has
                    ' level 0, so GetParents stores no ancestors and PartHier builds level 1.
                    fTopNode = tvAvl.Nodes.Add("All " & Plrl(Selat.Desc))
                    fTopNode.ImageIndex = 0
                    fTopNode.Tag = "ID" & TVNode_Key.ToString

                    PNode = CreatePNode(0, 0, 0, 0, Nothing)
                    PNodes.Add(PNode, fTopNode.Tag.ToString)
                    ParentIndex = 1 'parentindex
                    ILev = 1
                    Leaf = 0    'false
                    IEleNum = 0
                    Dim sTemp As String = "FalseChild 1"
                    Dim iTemp As Integer = 1
                    Tnode = CreateTNode(fTopNode, ILev, Leaf, IEleNum, sTemp, iTemp)
                    ' IAvl is sorted before the first level is built from it.
                    Selat.SortIAvl()
                    fTopNode.Expand()
                Else
                    fTopNode = tvAvl.TopNode
                End If


            ElseIf Selat.ILVAvail Then
                If lvAvl.Items.Count = 0 Then
                    ProgressBarSetup(Selat.NAvl)


                    lvAvl.Items.Clear()
                    MakeLVHeading(Selat.NAtrSrt, lvAvl)
                    ' Items are built in IAvl order, so row r stands for IAvl(r + 1); SelButton
                    ' and lvAvl_ItemCheck rely on this. Elements already selected start checked,
                    ' and AddLvItemsNoCheck keeps those checks from being taken as new picks.
                    Dim lItems(Selat.NAvl - 1) As ListViewItem
                    For ISelAvl = 1 To Selat.NAvl
                        lItems(ISelAvl - 1) = CreateLVItemforIEle(Selat.IAvl(ISelAvl))
                        If Selat.IseF(Selat.IAvl(ISelAvl)) Then
                            lItems(ISelAvl - 1).Checked = True
                        End If
                        ProgressBar1.Value = ISelAvl
                    Next ISelAvl
                    AddLvItemsNoCheck(lvAvl, lItems)
                End If

            Else 'must be listbox control
                If lbAvl.Items.Count = 0 Then
                    ' The widest title sets MaxTitWid, which SetHorzScl then uses as the scroll
                    ' extent.
                    MaxTitWid = 0
                    Dim tempGraphics As Graphics = lbAvl.CreateGraphics

                    ProgressBarSetup(Selat.NAvl)
                    Dim TmpWdth As Integer
                    For ISelAvl = 1 To Selat.NAvl
                        Dim temp As String = Selat.Display(Selat.IAvl(ISelAvl))
                        Title = temp
                        lbAvl.Items.Add(Title)
                        TmpWdth = CInt(tempGraphics.MeasureString(lbAvl.Items(ISelAvl - 1).ToString(), lbAvl.Font).Width)
                        If TmpWdth > MaxTitWid Then MaxTitWid = TmpWdth
                        ProgressBar1.Value = ISelAvl
                    Next ISelAvl
                    tempGraphics.Dispose()
                End If
            End If
        End If 'nelmt
        SelHeadingList1()
        SetHorzScl()
        Update_Info()
        ProgressBar1.Visible = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub SetSel(ByRef IRtNum As Integer)
        Cursor.Current = Cursors.WaitCursor
        ' Only a positive IRtNum commits the table through Unload_Renamed(0) and closes the form.
        ' Callers pass 0 before rebuilding lists, which just shows the wait cursor.
        If IRtNum > 0 Then
            Selat.Unload_Renamed(0)
            Me.Close()
        End If
        Cursor.Current = Cursors.Default

    End Sub
    Private Sub SetHorzScl()
        Try

            ' List boxes get MaxTitWid as horizontal extent so long titles can scroll. Whenever
            ' the available view is not the list box, focus goes to lvAvlwTv in split mode,
            ' otherwise to tvAvl. Any exception in here is caught and ignored.
            If IActive = 0 Then Exit Sub

            If Selat.ILVAvail = False Then
                lbSel.HorizontalExtent = MaxTitWid
            End If
            If Selat.IHierOn = 0 And Selat.ILVAvail = False Then
                lbAvl.HorizontalExtent = MaxTitWid
            Else
                If Selat.ISepNodesLeaves Then
                    lvAvlwTv.Focus()
                Else
                    tvAvl.Focus()
                End If

            End If
            Me.Refresh()
        Catch
        End Try
    End Sub
    Private Sub Update_Info()
        Dim Strng As String
        Dim StrTAvl As String
        Dim StrT As String
        Strng = SingPlrl(Selat.Desc, Selat.NElmt)
        StrTAvl = SingPlrl(Selat.Desc, Selat.NAvl)
        StrT = SingPlrl(Selat.Desc, Nse)
        ' Label1 and cmdDspAll are active only for a subset: NElmt 120 and NAvl 30 give "Current
        ' Subset: 30" followed by the noun from SingPlrl. Str puts a leading space before positive
        ' numbers, hence no space after the colon.
        If Selat.NAvl < Selat.NElmt Then
            Label1.Text = "Current Subset:" & Str(Selat.NAvl) & " " & StrTAvl
            Label1.Visible = True
            cmdDspAll.Enabled = True
        Else
            Label1.Text = ""
            Label1.Visible = False
            cmdDspAll.Enabled = False
        End If
        Label3.Text = Str(Selat.NElmt) & " " & Strng & " Available"
        Label2.Text = Str(Nse) & " " & StrT & " Selected"
    End Sub
    Private Sub HierSetup(ByRef IRtn As Integer)
        Dim HierCtrl As New frmTitOrderF
        ' IRtn becomes 0 only when the dialog's ICancel is 0; IActive is off while the dialog is
        ' open, so resizes do not relayout.
        IRtn = 1
        IActive = 0
        HierCtrl.Selat = Selat
        HierCtrl.ShowDialog()
        Dim ICancel As Integer = HierCtrl.ICancel
        IActive = 1
        If ICancel = 0 Then IRtn = 0
    End Sub
    Sub SelHeadingList1()
        Dim StrPlural As String
        ' Shows the controls for the current mode and sets the caption, which OverRideHeading
        ' replaces when it is not empty.
        If Selat.IHierOn Then
            Me.Text = "Hierarchical " & Selat.Desc & " Selection Menu"
            tvAvl.Visible = True
            tvAvl.Refresh()
            lbAvl.Visible = False
            lvAvl.Visible = False

            If Selat.ISepNodesLeaves Then
                Label4.Visible = True
                Label5.Visible = True
                lvAvlwTv.Visible = True
                lvAvlwTv.Refresh()
            End If
        Else
            Me.Text = Selat.Desc & " Selection Menu"
            Label4.Visible = False
            Label5.Visible = False
            lvAvlwTv.Visible = False
            tvAvl.Visible = False
            If Selat.ILVAvail Then
                lvAvl.Visible = True
            Else
                lbAvl.Visible = True
            End If
        End If
        'We can just override the heading
        'for the users!
        If Selat.OverRideHeading.Length > 0 Then
            Me.Text = Selat.OverRideHeading
        End If
        Me.Refresh()
    End Sub
    Public Sub LoadTab()
        ' The selected tab's caption is the SelAts key. The matching table becomes current and
        ' both panes are cleared and reloaded for it.
        Selat = SelAts(TabStrip1.SelectedTab.Text)
        InitTab()
        LoadSel()
        LoadAvl()
    End Sub
    ''' <summary>
    ''' Adds every element under Node to the selection from position N, and N advances past each
    ''' addition. The node is fully expanded first. A leaf adds its element; a group recurses into
    ''' its first child with IAndSiblings 1, so that call walks the siblings too; a childless group
    ''' in split mode selects all of its side-list items. Example: three unselected leaves with N 5
    ''' are added at 5, 6 and 7, leaving N at 8.
    ''' </summary>
    Public Sub SelectNode(ByRef Node As TreeNode, ByRef IAndSiblings As Integer, ByRef N As Integer)
        'recursive for children of Node
        Dim IFullExpand As Integer = 1
        Dim PNode As clsPNode
        ' Only the outermost call opens and closes the update on the selected list; IBeginUpdate
        ' tells AddSelections not to nest another.
        If IAndSiblings = 0 Then
            If Selat.ILVAvail Then
                lvSel.BeginUpdate()
            Else
                lbSel.BeginUpdate()
            End If
            IBeginUpdate = 1
        End If

        Expand(Node, IFullExpand)
        PNode = PNodes.Item(Node.Tag.ToString())
        If PNode.Leaf Then
            AddSelection(PNode.Ele, N, True)

        ElseIf Node.GetNodeCount(False) Then
            SelectNode(Node.FirstNode, 1, N)
        ElseIf Me.Selat.ISepNodesLeaves Then
            ' NodeLast's items are already in lvAvlwTv, so they are loaded only for a different
            ' node.
            If Not Node Is NodeLast Then
                Selat.LoadlvAvlwTv(Node)

            End If
            SelectLVwTV(N, 1)
        End If
        If IAndSiblings = 0 Then
            If Selat.ILVAvail Then
                lvSel.EndUpdate()
            Else
                lbSel.EndUpdate()
            End If
            IBeginUpdate = 0
        End If

        If IAndSiblings And Not Node.NextNode Is Nothing Then
            SelectNode(Node.NextNode, 1, N)
        End If
    End Sub
    Public Sub ClearTree()
        ' Empties the three available controls and the tree records so LoadAvl rebuilds them;
        ' lvAvlwTv and LVPnodes are left as they are.
        PNodes = Nothing
        PNodes = New Collection
        NodeLast = Nothing
        tvAvl.Nodes.Clear()
        lbAvl.Items.Clear()
        lvAvl.Items.Clear()

    End Sub
    Public Sub InitTab()
        Dim SingPlural As String

        ' Clears the available side, points tooltips at the table's Desc and lays out the panes
        ' for its display options.
        ClearTree()

        SingPlural = Plrl(Selat.Desc)
        ToolTip1.SetToolTip(lbSel, "Selected " & SingPlural)
        ToolTip1.SetToolTip(lvSel, "Selected " & SingPlural)
        ToolTip1.SetToolTip(cmdSel, "Select/Deselect Checked " & SingPlural)
        ToolTip1.SetToolTip(cmdSelAll, "Select/Deselect All " & SingPlural)
        ToolTip1.SetToolTip(cmdSrch, "Subset Available " & SingPlural)
        ToolTip1.SetToolTip(cmdCur, "Subset Available to Currently Selected " & SingPlural)
        ToolTip1.SetToolTip(cmdDspAll, "Display All Available " & SingPlural)
        Call OrgSelCtls()
    End Sub

    Sub LoadSel()
        Dim ISel As Integer
        Dim II As Integer
        ' Rebuilds the selected view from Ise(1) to Ise(Nse) in order; the ListView branch also
        ' rebuilds its columns.
        If Selat.ILVAvail Then
            lvSel.Items.Clear()
            MakeLVHeading(Selat.NAtrSrt, lvSel)


            If Nse > 0 Then
                Dim lItems(Nse - 1) As ListViewItem
                For ISel = 1 To Nse
                    lItems(ISel - 1) = CreateLVItemforIEle(Ise(ISel))


                Next
                AddLvItemsNoCheck(lvSel, lItems)
            End If
        Else
            lbSel.Items.Clear()
            For ISel = 1 To Nse
                lbSel.Items.Add(Selat.Display(Ise(ISel)))
            Next ISel
            SetHorzScl()
            lbSel.Refresh()
        End If
    End Sub

    Public Sub AddLvItemsNoCheck(ByRef lv As System.Windows.Forms.ListView, ByVal lItems() As ListViewItem)
        ' Adds a batch with bAddCheckHandle cleared, so items already checked do not make
        ' lvAvl_ItemCheck add them again. It then sets the image lists and fits the columns to
        ' their content.
        bAddCheckHandle = False
        lv.Items.AddRange(lItems)

        lv.SmallImageList = ImageList1
        lv.LargeImageList = New ImageList


        lv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        bAddCheckHandle = True
    End Sub
    Public Sub AddLvItemNoCheck(ByVal lv As System.Windows.Forms.ListView, ByVal lItem As ListViewItem)
        ' Single-item form of AddLvItemsNoCheck, with check handling off only around the add.
        bAddCheckHandle = False
        lv.Items.Add(lItem)
        bAddCheckHandle = True
    End Sub

    Sub SelAllButton()
        Dim N As Integer
        Dim II As Integer
        Dim II1 As Integer
        Dim II2 As Integer
        Dim IEle As Integer
        Dim Node As TreeNode
        Dim TV As TreeView

        ' In remove mode, clears all selections and resets the checks in the available view. In
        ' add mode, split tree mode with a node highlighted selects that node's subtree. Every
        ' other case replaces the selection with all available elements in IAvl order. If the
        ' table then has all of its elements selected, the next tab is loaded; on the last tab, OK
        ' is clicked when every table has at least one selection.
        If Selat.NAvl Then
            Cursor.Current = Cursors.WaitCursor
            If ISelMode = 1 Then
                Selat.SetZeroSel()
                If Selat.ILVAvail Then
                    lvSel.Items.Clear()
                Else
                    lbSel.Items.Clear()
                End If
                ' Split tree mode reloads the side list for the highlighted node so its checks
                ' match the empty selection, or unchecks every side item when no node is
                ' highlighted.
                If (Selat.IHierOn And Selat.ISepNodesLeaves) Then
                    If Not tvAvl.SelectedNode Is Nothing Then
                        TV = tvAvl
                        Node = TV.SelectedNode

                        Selat.LoadlvAvlwTv(Node)

                        TV.SelectedNode = Node
                    Else
                        For Each lItem In lvAvlwTv.Items
                            lItem.Checked = False
                        Next lItem
                    End If
                ElseIf Selat.ILVAvail Then
                    lvAvl.Items.Clear()
                    LoadAvl()
                Else
                    LoadAvl()
                End If
            ElseIf ISelMode = 0 Then

                II1 = Nse + 1
                ' NElmt + 1 is the top node's key number, so it stands for both "no node" and "top
                ' node", and both fall through to the flat select-all.
                IEle = Selat.NElmt + 1
                If Not tvAvl.SelectedNode Is Nothing Then
                    IEle = tvAvl.SelectedNode.Tag.ToString.Substring(2)
                End If
                If Selat.IHierOn And Selat.ISepNodesLeaves And Not (IEle = Selat.NElmt + 1) Then
                    TV = tvAvl
                    Node = TV.SelectedNode


                    Call SelectNode(Node, 0, II1)
                    TV.SelectedNode = Node

                    Selat.LoadlvAvlwTv(Node)
                    TV.SelectedNode = Node

                Else

                    If Selat.ILVAvail Then
                        lvSel.Items.Clear()
                        Selat.SetZeroSel()
                        ' IBeginUpdate is 1 when this runs from inside SelectNode.
                        If IBeginUpdate = 0 Then lvSel.BeginUpdate()
                        Dim lItems(Selat.NAvl - 1) As ListViewItem

                        For N = 1 To Selat.NAvl

                            lItems(N - 1) = CreateLVItemforIEle(Selat.IAvl(N))
                            ' The selection was just zeroed, so AddSel receives positions 1, 2, 3
                            ' and so on.
                            Selat.AddSel(Selat.IAvl(N), N)
                        Next
                        AddLvItemsNoCheck(lvSel, lItems)


                        Nse = Selat.NAvl
                        If IBeginUpdate = 0 Then lvSel.EndUpdate()

                    Else
                        lbSel.Items.Clear()
                        Selat.SetZeroSel()
                        For N = 1 To Selat.NAvl
                            lbSel.Items.Insert(N - 1, Selat.Display(Selat.IAvl(N)))
                            Selat.AddSel(Selat.IAvl(N), Nse + 1)
                        Next N
                        Nse = Selat.NAvl
                    End If

                End If
            End If
            Update_Info()
            If Selat.Nse = Selat.NElmt Then
                'Select Next Tab:
                If TabStrip1.SelectedIndex < TabStrip1.TabCount - 1 Then
                    TabStrip1.SelectedIndex += 1
                    TabStrip1.SelectTab(TabStrip1.SelectedIndex)
                    LoadTab()
                Else
                    'Current Tab is the last one
                    If Not SelAts Is Nothing Then
                        Dim DoOK As Boolean = True
                        ' SelAts items are read by 1-based index here.
                        For Ele_Cnt As Integer = 1 To SelAts.Count()
                            If SelAts(Ele_Cnt).Nse = 0 Then DoOK = False
                        Next Ele_Cnt
                        If DoOK Then btnOK.PerformClick()
                    End If
                End If
            End If
            Cursor.Current = Cursors.Default
        End If
    End Sub
    Sub SelButton_NoCheck()
        'When using ilvAvlwTv listview, we should prevent the item_check handler
        'which starts a new SelButton from calling this subroutine
        'since it would interfere with the ISelMode function
        bAddCheckHandle = False
        SelButton()
        bAddCheckHandle = True
    End Sub

    Public Sub SelButton()
        ' Acts on the current mode. Any runtime error jumps to Err_SelButton, which skips
        ' Update_Info and only restores the cursor.
        On Error GoTo Err_SelButton
        Dim N As Integer
        Dim II As Integer
        Dim IEle As Integer
        Dim AddCount As Integer
        Dim ISel As Integer
        Dim NCheck As Integer
        Dim TV As TreeView
        Dim Node As TreeNode
        Dim I2Add() As Integer
        IMouseDown = 0
        Cursor.Current = Cursors.WaitCursor
        If ISelMode = 1 Then
            If Selat.ILVAvail = False Then
                ' Rows are scanned from last to first, so removing row 4 before row 2 keeps each
                ' RemSel position pointing at the same element.
                ISel = lbSel.Items.Count
                While ISel >= 1

                    If lbSel.GetSelected(ISel - 1) Then
                        lbSel.Items.RemoveAt(ISel - 1)
                        Selat.RemSel(ISel)
                    End If
                    ISel = ISel - 1
                End While
            Else
                'count the number of checked or selected items
                'lvSel.Items.count and Nse should be the same, If Not, What?

                ISel = Nse
                ' In ListView mode a row is removed when it is checked or highlighted; lvSel is
                ' assumed to hold Nse rows.
                While ISel >= 1
                    'When using ilvAvlwTv listview, we should prevent the Selbutton_NoCheck from
                    'executing if multiple items are changed.
                    If lvSel.Items(ISel - 1).Checked Or lvSel.Items(ISel - 1).Selected Then
                        lvSel.Items(ISel - 1).Remove()
                        Selat.RemSel(ISel)
                    End If
                    ' Available items whose element is no longer selected are unchecked with check
                    ' handling off, so the uncheck does not try to remove them again. Side-list
                    ' tags above NElmt belong to groups and are skipped.
                    bAddCheckHandle = False
                    If Selat.IHierOn Then
                        If Selat.ISepNodesLeaves Then
                            For Each lItem In lvAvlwTv.Items
                                II = lItem.Tag.ToString.Substring(2)
                                If II > 0 And II <= Selat.NElmt Then

                                    If Not Selat.IseF(II) Then
                                        lItem.Checked = False
                                    End If
                                End If
                            Next
                        End If
                    Else ' Redo the flat checked list
                        ' lvAvl row AddCount - 1 is IAvl(AddCount).
                        For AddCount = 1 To Selat.NAvl
                            If Not Selat.IseF(Selat.IAvl(AddCount)) Then
                                lvAvl.Items(AddCount - 1).Checked = False
                            End If
                        Next
                    End If
                    bAddCheckHandle = True
                    ISel = ISel - 1
                End While
            End If
        ElseIf ISelMode = 0 Then
            ' New selections go in at the last highlighted selected row, or at the end.
            GetSelAddPos(AddCount)


            If Selat.IHierOn = 1 Then
                ' Split mode with no tree node highlighted adds from the side list. The top node,
                ' whose key number is NElmt + 1, means select all. Any other node adds its
                ' subtree, and in split mode the side list is reloaded to show the new checks.
                If (Selat.ISepNodesLeaves And tvAvl.SelectedNode Is Nothing) Then
                    Call SelectLVwTV(AddCount, 0)
                ElseIf Not PNodes.Item(tvAvl.SelectedNode.Tag.ToString).Leaf And tvAvl.SelectedNode.Tag.ToString.Substring(2) = (Selat.NElmt + 1).ToString Then
                    Call SelAllButton()
                Else
                    TV = tvAvl
                    Node = TV.SelectedNode
                    Call SelectNode(Node, 0, AddCount)
                    TV.SelectedNode = Node

                    If Selat.ISepNodesLeaves Then
                        TV = tvAvl
                        Node = TV.SelectedNode
                        Selat.LoadlvAvlwTv(Node)
                        TV.SelectedNode = Node
                    End If
                End If
            Else
                ' Available positions that AvailEleSel reports are gathered in IAvl order into
                ' I2Add(1..NCheck), then added as a block; elements already selected are skipped.
                ReDim I2Add(Selat.NAvl)
                For N = 1 To Selat.NAvl
                    If AvailEleSel(N) Then
                        NCheck = NCheck + 1
                        I2Add(NCheck) = Selat.IAvl(N)

                    End If
                Next N
                AddSelections(I2Add, NCheck, AddCount, True)

            End If
        End If
        Update_Info()
        GoTo ExitPoint
Err_SelButton:
        Resume ExitPoint
ExitPoint:
        Cursor.Current = Cursors.Default ' vbDefault
    End Sub
    Sub GetParents(ByRef Node As System.Windows.Forms.TreeNode, ByRef IParent_Inx() As Integer, ByRef ILevel As Integer)
        Dim LNode As TreeNode
        Dim LPNode As clsPNode
        ' Walks from Node up through its ancestors, storing each one's ParentIndex at its level;
        ' ILevel returns Node's own level. A level-3 node fills entries 3, 2 and 1 and stops at
        ' level 1, so the level-0 top node is never read. Every node on the path needs a PNodes
        ' record.
        LNode = Node
        LPNode = PNodes.Item(LNode.Tag.ToString)
        ILevel = LPNode.Level
        IParent_Inx(ILevel) = LPNode.ParentIndex
        While LPNode.Level > 1
            LNode = LNode.Parent
            LPNode = PNodes.Item(LNode.Tag.ToString)
            IParent_Inx(LPNode.Level) = LPNode.ParentIndex
        End While
    End Sub

    Public Sub SetLastNode(ByRef Node As System.Windows.Forms.TreeNode)

        ' In split mode the previous node is collapsed and the new one expanded when they sit at
        ' level NHicLev, and the new node's leaves are loaded into lvAvlwTv. In every mode Node
        ' becomes the tree selection and NodeLast.
        If Selat.ISepNodesLeaves Then
            If Not NodeLast Is Nothing Then
                If CType(PNodes.Item(NodeLast.Tag), clsPNode).Level = Selat.NHicLev Then
                    NodeLast.Collapse()
                End If
            End If
            If CType(PNodes.Item(Node.Tag.ToString), clsPNode).Level = Selat.NHicLev Then
                Node.Expand()
            End If
            Selat.LoadlvAvlwTv(Node)
        End If
        tvAvl.SelectedNode = Node
        NodeLast = Node
    End Sub
    Public Sub SelectLVwTVItem(ByRef lItem As ListViewItem, ByRef N As Integer)
        Dim Tnode As TreeNode
        Dim Node As TreeNode
        Dim pnode As clsPNode
        Dim J As Integer
        ' A leaf item adds its element at N. A group item is matched to the child of its parent
        ' tree node with the same Ele, that subtree is selected, and the side list is reloaded for
        ' the parent. The search runs one step short of the child count, so when no earlier child
        ' matches, the last child is used.
        pnode = LVPnodes(lItem.Tag)

        If pnode.Leaf Then

            AddSelection(pnode.Ele, N, True)
        Else

            Tnode = pnode.ParentNode
            Node = Tnode.FirstNode
            For J = 1 To Tnode.GetNodeCount(False) - 1
                If PNodes(Node.Tag.ToString).Ele = pnode.Ele Then
                    Exit For
                End If
                Node = Node.NextNode
            Next J
            SelectNode(Node, 0, N)
            Selat.LoadlvAvlwTv(Tnode)

        End If
    End Sub
    Public Sub SelectLVwTV(ByRef N As Integer, ByRef ISelAll As Integer)
        ' IChk is used from index 1, so Count + 1 slots hold every leaf.
        Dim IChk(lvAvlwTv.Items.Count) As Integer
        Dim lItem As ListViewItem
        Dim NChk As Integer
        Dim PNode As clsPNode
        ' With ISelAll set, group items are selected as they are met, and leaf elements are
        ' gathered and added together afterwards, after the groups' contents. Otherwise each
        ' checked or highlighted item (only highlighted ones during a drag) is added and forced
        ' checked. Callers go through SelButton_NoCheck so that this check does not re-enter the
        ' handlers.
        If ISelAll Then
            For Each lItem In lvAvlwTv.Items
                PNode = LVPnodes.Item(lItem.Tag.ToString)


                If PNode.Leaf Then
                    NChk = NChk + 1
                    IChk(NChk) = PNode.Ele


                Else


                    SelectLVwTVItem(lItem, N)

                End If
            Next
            AddSelections(IChk, NChk, N, True)
        Else

            If IDragAvl = 0 Then
                'Force the box to be checked because of multiple selection hack
                For Each lItem In lvAvlwTv.Items
                    If lItem.Checked Or lItem.Selected Then
                        SelectLVwTVItem(lItem, N)
                        lItem.Checked = True
                    End If
                Next

            Else
                For Each lItem In lvAvlwTv.Items
                    If lItem.Selected Then
                        lItem.Checked = True
                        SelectLVwTVItem(lItem, N)
                    End If
                Next
            End If

        End If
    End Sub
    Sub OrgSelCtls()
        Dim ITopMarg As Integer
        Dim HMarg As Integer

        ' Lays out three columns inside frmMain: frmAvl from the left margin up to frmMid, frmMid
        ' centred unless the user moved it, and frmSel filling the rest. Example: width 1000,
        ' frmMid 100 wide at 450 and HMarg 10 give frmAvl 430 wide, and frmSel starting at 560 and
        ' also 430 wide.
        ITopMarg = frmMain.Height * 0.025
        HMarg = ITopMarg \ 2

        btnOK.Top = frmMain.Height - 1.5 * btnOK.Height
        btnCancel.Top = btnOK.Top
        btnHelp.Top = btnOK.Top

        frmMid.Top = ITopMarg

        If IFrm2Set = 0 Then
            frmMid.Left = (frmMain.Width - frmMid.Width) \ 2
            ' With ISepNodesLeaves 1 the divisor is 3, so frmMid sits two thirds of the way across
            ' the free width. A frmMain 1000 wide with frmMid 100 wide gives 2 * 900 \ 3 = 600.
            If Selat.IHierOn And Selat.ISepNodesLeaves Then
                frmMid.Left = (2 * (frmMain.Width - frmMid.Width) \ (2 + Selat.ISepNodesLeaves))
            End If
        End If


        'sizing of frmAvl Controls
        frmAvl.Left = HMarg
        frmAvl.Top = ITopMarg
        frmAvl.Width = frmMid.Left - 2 * HMarg
        frmAvl.Height = frmMain.Height - (frmAvl.Top + 2 * btnOK.Height)
        frmMid.Height = frmAvl.Height
        Label1.Top = 0
        Label1.Left = 0
        Label1.Width = frmAvl.Width
        lvAvl.Top = Label1.Height
        lvAvl.Left = 0
        lvAvl.Width = frmAvl.Width
        lvAvl.Height = frmAvl.Height - (Label1.Height + Label3.Height)
        lbAvl.Top = Label1.Height
        lbAvl.Left = 0
        lbAvl.Width = frmAvl.Width
        lbAvl.Height = frmAvl.Height - (Label1.Height + Label3.Height)
        If Selat.IHierOn = 0 Then
            If Selat.ILVAvail Then
                lvAvl.Visible = True

                lbAvl.Visible = False
            Else
                lvAvl.Visible = False
                lbAvl.Visible = True
            End If
        End If
        tvAvl.Top = lbAvl.Top
        tvAvl.Left = lbAvl.Left
        ' Without split mode the tree takes the whole available area; in split mode tvAvl, the
        ' splitter and lvAvlwTv share it.
        If Selat.IHierOn = 0 Or Selat.ISepNodesLeaves = False Then
            Splt.Visible = False

            tvAvl.Width = lbAvl.Width
            tvAvl.Height = lbAvl.Height
            lvAvlwTv.Visible = False

            Label4.Visible = False
            Label5.Visible = False

        Else
            Splt.Visible = True
            ' Until the user moves frmMid or the splitter, the tree takes half the width. After
            ' that the splitter keeps its place, and is pulled left when frmMid now lies within
            ' the tree.
            If (ISplt2Set = False) And (IFrm2Set = False) Then
                tvAvl.Width = lbAvl.Width \ 2
                Splt.Left = tvAvl.Left + tvAvl.Width
            Else
                If frmMid.Left < tvAvl.Left + tvAvl.Width Then
                    Splt.Left = frmMid.Left - (tvAvl.Left + Splt.Width)
                End If
                tvAvl.Width = Splt.Left - tvAvl.Left
            End If
            tvAvl.Height = lbAvl.Height
            Splt.Width = HMarg
            Splt.Height = tvAvl.Height
            Splt.Top = tvAvl.Top
            lvAvlwTv.Top = lbAvl.Top
            lvAvlwTv.Left = tvAvl.Left + tvAvl.Width + Splt.Width
            lvAvlwTv.Width = frmAvl.Width - (tvAvl.Width + Splt.Width)
            lvAvlwTv.Height = lbAvl.Height
            lvAvlwTv.Visible = True

            Label4.Top = 0
            Label4.Left = lvAvlwTv.Left
            Label4.Width = lvAvlwTv.Width
            Label4.Visible = True

            Label5.Left = lvAvlwTv.Left
            Label5.Top = frmAvl.Height - Label5.Height
            Label5.Width = lvAvlwTv.Width
            Label5.Visible = True
        End If
        Label3.Left = 0
        Label3.Top = frmAvl.Height - Label3.Height
        Label3.Width = tvAvl.Width

        frmSel.Left = frmMid.Left + frmMid.Width + HMarg
        frmSel.Top = ITopMarg
        ' frmSel takes what remains after frmAvl, frmMid and four margins.
        frmSel.Width = Math.Abs(frmMain.Width - (frmAvl.Width + frmMid.Width + 4 * HMarg))
        frmSel.Height = frmAvl.Height

        lbSel.Top = tvAvl.Top
        lbSel.Left = tvAvl.Left
        lbSel.Width = frmSel.Width
        lbSel.Height = tvAvl.Height

        lvSel.Top = tvAvl.Top
        lvSel.Left = tvAvl.Left
        lvSel.Width = frmSel.Width
        lvSel.Height = tvAvl.Height
        If Selat.ILVAvail Then
            lvSel.Visible = True

            lbSel.Visible = False
        Else
            lvSel.Visible = False
            lbSel.Visible = True
        End If
        Label2.Left = lbSel.Left
        Label2.Top = Label3.Top
        Label2.Width = frmSel.Width
        Label2.Height = Label3.Height
    End Sub
    Public Function AvailEleSel(ByRef IEle As Integer) As Boolean
        Dim lItem As ListViewItem
        ' Tells whether available row IEle (1-based) should be added. ListView mode returns the
        ' row's check. An unchecked but highlighted row is checked instead, which raises
        ' lvAvl_ItemCheck and adds the element there when bAddCheckHandle is set; the False result
        ' keeps it out of the caller's batch. During a drag only that checking path is used. List
        ' box mode returns the highlight.
        If Selat.ILVAvail Then
            If IDragAvl = 0 Then
                AvailEleSel = lvAvl.Items(IEle - 1).Checked
                If AvailEleSel = False Then
                    If lvAvl.Items(IEle - 1).Selected Then
                        lvAvl.Items(IEle - 1).Checked = True
                    End If
                End If

            Else
                AvailEleSel = False
                If lvAvl.Items(IEle - 1).Selected Then
                    lvAvl.Items(IEle - 1).Checked = True
                End If
            End If

        Else
            AvailEleSel = lbAvl.GetSelected(IEle - 1)
        End If
    End Function
    Public Sub GetSelAddPos(ByRef N As Integer)
        Dim II As Integer
        ' Positions inserts at the last highlighted selected row, pushing it down, or after the
        ' end when none is highlighted. Nse 5 with rows 2 and 4 highlighted gives 4; with none
        ' highlighted it gives 6.
        N = Nse + 1
        If Selat.ILVAvail Then
            For II = 1 To Nse
                If lvSel.Items(II - 1).Selected Then
                    N = II
                End If
            Next II
        Else
            For II = 1 To Nse
                If lbSel.GetSelected(II - 1) Then
                    N = II
                End If
            Next II
        End If
    End Sub
    Public Function CreateLVItemforIEle(ByVal IEle As Integer) As ListViewItem
        Dim JJ As Integer
        ' Builds a row with the first display attribute as its text and one subitem per further
        ' display attribute. An attribute number above NAtFlds shows FullTitle instead. The tag
        ' "ID" plus the element number links the row back to its element.
        With Selat
            CreateLVItemforIEle = New ListViewItem(CStr(.GetAtDesc(IEle, .IAtrDspP(1))), 3)
            CreateLVItemforIEle.Text = .GetAtDesc(IEle, .IAtrDspP(1))
            For JJ = 2 To .NAtrDsp
                If .IAtrDspP(JJ) > .NAtFlds Then
                    CreateLVItemforIEle.SubItems.Add(.FullTitle(IEle))
                Else
                    CreateLVItemforIEle.SubItems.Add(.GetAtDesc(IEle, .IAtrDspP(JJ)))
                End If
            Next JJ
            CreateLVItemforIEle.Tag = "ID" & IEle
            CreateLVItemforIEle.Checked = False
        End With
    End Function
    Public Sub AddSelection(ByRef IEle As Integer, ByRef N As Integer, ByVal bChk As Boolean)
        ' Inserts one element at 1-based position N, both in the visible selected list and in
        ' Selat, then advances N so repeated calls keep their order: N 3 places it third and
        ' leaves N at 4. With bChk True, an element already selected is skipped and N is
        ' unchanged. ListView mode clamps N to Count + 1 and builds the columns for the first
        ' item.
        If Not (bChk And Selat.IseF(IEle)) Then
            If Selat.ILVAvail Then
                bAddCheckHandle = False
                If N > lvSel.Items.Count + 1 Then N = lvSel.Items.Count + 1
                If Nse = 0 Then
                    MakeLVHeading(Selat.NAtrSrt, lvSel)

                End If
                lItem = CreateLVItemforIEle(IEle)

                lvSel.Items.Insert(N - 1, lItem)

                lvSel.SmallImageList = ImageList1
                lvSel.LargeImageList = New ImageList
                If lvSel.Items(N - 1).Checked Then lvSel.Items(N - 1).Checked = False
                lvSel.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
                bAddCheckHandle = True
            Else
                lbSel.Items.Insert(N - 1, Selat.Display(IEle))
            End If
            Selat.AddSel(IEle, N)
            N = N + 1
        End If
    End Sub
    Public Sub AddSelections(ByRef IEles() As Integer, ByVal NEles As Integer, ByRef IPos As Integer, ByVal bChk As Boolean)
        Dim NN As Integer, II As Integer
        ' Batch form of AddSelection over IEles(1..NEles), advancing IPos the same way. Only
        ' elements not yet selected are added, and only when bChk is True.
        If Selat.ILVAvail Then
            bAddCheckHandle = False
            If IBeginUpdate = 0 Then lvSel.BeginUpdate()
            If Nse = 0 Then
                MakeLVHeading(Selat.NAtrSrt, lvSel)
            End If
            For II = 1 To NEles
                If bChk And Not Selat.IseF(IEles(II)) Then
                    If IPos > lvSel.Items.Count + 1 Then IPos = lvSel.Items.Count + 1
                    lItem = CreateLVItemforIEle(IEles(II))
                    lvSel.Items.Insert(IPos - 1, lItem)
                    Selat.AddSel(IEles(II), IPos)
                    IPos = IPos + 1
                End If
            Next
            lvSel.SmallImageList = ImageList1
            lvSel.LargeImageList = New ImageList
            If IBeginUpdate = 0 Then lvSel.EndUpdate()
            lvSel.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            bAddCheckHandle = True
        Else
            For II = 1 To NEles
                If bChk And Not Selat.IseF(IEles(II)) Then
                    lbSel.Items.Insert(IPos - 1, Selat.Display(IEles(II)))
                    Selat.AddSel(IEles(II), IPos)
                    IPos = IPos + 1
                End If
            Next
        End If
    End Sub
    Sub PrintAvail()
        Dim SSS As String
        Dim IIA As Integer
        Dim IRtn As Integer
        Cursor.Current = Cursors.WaitCursor
        ' Shows a message and stops when nothing is available.
        If Selat.NAvl <= 0 Then
            MsgBox("No Selections are available.", MsgBoxStyle.Information, "No Selections.")
            GoTo ExitPoint
        End If
        If Selat.IHierOn Then
            If tvAvl.Nodes.Count > 0 Then
                Dim Tnode As TreeNode = tvAvl.Nodes.Item(0)

            End If
        ElseIf Selat.ILVAvail Then
            If lvAvl.Items.Count > 0 Then

            End If
        Else
            If lbAvl.Items.Count > 0 Then
                For IIA = 1 To Selat.NAvl
                    Dim temp As String = Selat.Display(Selat.IAvl(IIA))

                Next IIA
            End If
        End If
ExitPoint:
        Cursor.Current = Cursors.Default ' vbDefault
    End Sub
    Sub ProgressBarSetup(ByVal N As Integer)
        ProgressBar1.Minimum = 0
        ' Maximum is the item count, so setting Value to each 1-based loop index stays within
        ' range; LoadAvl hides the bar when it is done.
        ProgressBar1.Maximum = N
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
    End Sub

    Private Sub Drag_Enter(ByVal e As System.Windows.Forms.DragEventArgs)
        ' Text data is offered as Copy and anything else as Move; the drop handlers decide by the
        ' drag flags, not by the effect or the data.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Public Property Nse() As Integer
        Get
            ' Count of selected elements in the current table. Reads and writes go to Selat, so
            ' the value follows tab changes.
            Nse = Selat.Nse
        End Get
        Set(ByVal Value As Integer)
            Selat.Nse = Value
        End Set
    End Property
    Default Public Property Ise(ByVal I As Integer) As Integer
        Get
            ' 1-based element number at each selected position of the current table; as the
            ' default property, it can also be read as Me(I).
            Ise = Selat.Ise(I)
        End Get
        Set(ByVal Value As Integer)
            Selat.Ise(I) = Value
        End Set
    End Property
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Selat.ExportExcel()
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click

        ' After the calculation dialog, both panes are rebuilt, and bFlagCalcsEntered is set when
        ' SelAts is present.
        Dim frmCalc As New frmCalc

        frmCalc.SelAts = SelAts
        frmCalc.Selat = Selat
        frmCalc.ShowDialog()

        If Not SelAts Is Nothing Then SelAts.bFlagCalcsEntered = True
        Me.InitTab()
        LoadSel()
        LoadAvl()

    End Sub

End Class
End Namespace
