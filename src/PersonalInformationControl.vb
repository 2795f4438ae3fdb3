' A user control that keeps personal details in one DataSet of four tables (General, Phone,
' Internet, Custom Text) and shows them in an Infragistics tree bound to that DataSet. Each table
' has a Detail column and a Value column, both strings. On load it builds the tables, makes only
' Value cells editable, sizes and colours the columns, and reloads the last saved profile if one
' is recorded. Profiles are saved as the DataSet's XML and read back by LoadProfile, which rebinds
' the tree. The mouse handlers share lastMouseDownPoint to start dragging a node, and a double
' click on a node that has a parent raises InformationNodeDoubleClicked.
Option Explicit On 
Option Strict On

Public Class PersonalInformationControl
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Set on every MouseDown and read by MouseMove as the centre of the drag threshold rectangle.
    ''' It starts at Point.Empty, which is (0,0).
    ''' </summary>
    Private lastMouseDownPoint As Point = Point.Empty
    ''' <summary>
    ''' This is the only data store behind the tree. Saving writes it, and LoadProfile clears and
    ''' refills it in place. Its table names are also the keys used for ColumnSets in the Load
    ''' handler.
    ''' </summary>
    Private myDataSet As New DataSet

    ''' <summary>
    ''' The order matters here: the tables are built and bound first, then editing and sizing are
    ''' set, then any saved profile is loaded, and colours are applied last. The ColumnSets lookups
    ''' below use the table names "General", "Phone", "Internet" and "Custom Text", so renaming a
    ''' table means changing those keys too.
    ''' </summary>
    Private Sub PersonalInformationControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim thisDataTable As DataTable
        Dim generalDataTable As DataTable
        ' Every row's Value starts as a copy of its Detail label, so a control with no saved
        ' profile shows the labels as placeholder values.
        generalDataTable = New DataTable("General")
        generalDataTable.Columns.Add("Detail", System.Type.GetType("System.String"))
        generalDataTable.Columns.Add("Value", System.Type.GetType("System.String"))

        Dim generalRow As DataRow

        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "First Name"
        generalRow("Value") = "First Name"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "Last Name"
        generalRow("Value") = "Last Name"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "Address Line 1"
        generalRow("Value") = "Address Line 1"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "Address Line 2"
        generalRow("Value") = "Address Line 2"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "City"
        generalRow("Value") = "City"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "State"
        generalRow("Value") = "State"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "Phone"
        generalRow("Value") = "Phone"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "FAX"
        generalRow("Value") = "FAX"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "Email"
        generalRow("Value") = "Email"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "Company Name"
        generalRow("Value") = "Company Name"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "Job Title"
        generalRow("Value") = "Job Title"
        generalDataTable.Rows.Add(generalRow)
        generalRow = generalDataTable.NewRow
        generalRow("Detail") = "Department"
        generalRow("Value") = "Department"
        generalDataTable.Rows.Add(generalRow)

        ' The table must be in the DataSet before it is bound, because binding happens once, after
        ' all four tables are added.
        myDataSet.Tables.Add(generalDataTable)

        '*********************************************************************************
        'Phone Table
        '*********************************************************************************
        thisDataTable = New DataTable("Phone")
        ' Same two string columns as General. Column order matters: Columns(0) and Columns(1) in
        ' the colouring code below depend on Detail being added first.
        thisDataTable.Columns.Add("Detail", System.Type.GetType("System.String"))
        thisDataTable.Columns.Add("Value", System.Type.GetType("System.String"))

        Dim thisRow As DataRow

        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Primary Phone"
        thisRow("Value") = "Primary Phone"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Cell Phone"
        thisRow("Value") = "Cell Phone"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Home Phone"
        thisRow("Value") = "Home Phone"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Work Phone"
        thisRow("Value") = "Work Phone"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Work FAX"
        thisRow("Value") = "Work FAX"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Home FAX"
        thisRow("Value") = "Home FAX"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Pager"
        thisRow("Value") = "Pager"
        thisDataTable.Rows.Add(thisRow)

        myDataSet.Tables.Add(thisDataTable)

        '*********************************************************************************
        'Internet Table
        '*********************************************************************************
        thisDataTable = New DataTable("Internet")
        thisDataTable.Columns.Add("Detail", System.Type.GetType("System.String"))
        thisDataTable.Columns.Add("Value", System.Type.GetType("System.String"))

        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Homepage"
        thisRow("Value") = "Homepage"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Primary Email"
        thisRow("Value") = "Primary Email"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Email 2"
        thisRow("Value") = "Email 2"
        thisDataTable.Rows.Add(thisRow)

        myDataSet.Tables.Add(thisDataTable)

        '*********************************************************************************
        'Custom Text Table
        '*********************************************************************************
        thisDataTable = New DataTable("Custom Text")
        thisDataTable.Columns.Add("Detail", System.Type.GetType("System.String"))
        thisDataTable.Columns.Add("Value", System.Type.GetType("System.String"))

        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Custom Text 1"
        thisRow("Value") = "Custom Text 1"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Custom Text 2"
        thisRow("Value") = "Custom Text 2"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Custom Text 3"
        thisRow("Value") = "Custom Text 3"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Custom Text 4"
        thisRow("Value") = "Custom Text 4"
        thisDataTable.Rows.Add(thisRow)
        thisRow = thisDataTable.NewRow
        thisRow("Detail") = "Custom Text 5"
        thisRow("Value") = "Custom Text 5"
        thisDataTable.Rows.Add(thisRow)

        myDataSet.Tables.Add(thisDataTable)

        ' Single selection means SelectedNodes(0) in the double-click handler is the only selected
        ' node.
        tvwPersonalInformation.Override.SelectionType = Infragistics.Win.UltraWinTree.SelectType.Single
        tvwPersonalInformation.HideSelection = False
        tvwPersonalInformation.ScrollBounds = Infragistics.Win.UltraWinTree.ScrollBounds.ScrollToLastItem
        ' The whole DataSet is bound at once, so the tree shows all four tables' rows.
        tvwPersonalInformation.DataSource = myDataSet

        tvwPersonalInformation.ExpandAll()

        ' Editing is first allowed on every column, and then Detail is disabled in each of the
        ' four column sets. That leaves only Value editable.
        tvwPersonalInformation.ColumnSettings.AllowCellEdit = Infragistics.Win.UltraWinTree.AllowCellEdit.Full
        tvwPersonalInformation.ColumnSettings.ColumnSets("General").Columns("Detail").AllowCellEdit = Infragistics.Win.UltraWinTree.AllowCellEdit.Disabled

        tvwPersonalInformation.ColumnSettings.ColumnSets("Phone").Columns("Detail").AllowCellEdit = Infragistics.Win.UltraWinTree.AllowCellEdit.Disabled
        tvwPersonalInformation.ColumnSettings.ColumnSets("Internet").Columns("Detail").AllowCellEdit = Infragistics.Win.UltraWinTree.AllowCellEdit.Disabled
        tvwPersonalInformation.ColumnSettings.ColumnSets("Custom Text").Columns("Detail").AllowCellEdit = Infragistics.Win.UltraWinTree.AllowCellEdit.Disabled

        ' A click enters edit mode on the cell right away, and Tab moves to the next cell.
        tvwPersonalInformation.Override.CellClickAction = Infragistics.Win.UltraWinTree.CellClickAction.EditCell
        tvwPersonalInformation.ColumnSettings.TabNavigation = Infragistics.Win.UltraWinTree.TabNavigation.NextCell
        ' ExpandAll is called again after the edit settings are changed, so the tree is left fully
        ' expanded before it takes focus.
        tvwPersonalInformation.ExpandAll()
        tvwPersonalInformation.Select()

        With tvwPersonalInformation.ColumnSettings
            Dim column As Infragistics.Win.UltraWinTree.UltraTreeNodeColumn

            ' This mode measures every node and its descendants, so each PerformAutoResize below
            ' fits the column to its widest content.
            .ColumnAutoSizeMode = Infragistics.Win.UltraWinTree.ColumnAutoSizeMode.AllNodesWithDescendants

            For Each column In tvwPersonalInformation.ColumnSettings.ColumnSets("General").Columns
                column.PerformAutoResize()
            Next

            For Each column In tvwPersonalInformation.ColumnSettings.ColumnSets("Phone").Columns
                ' The 90-pixel minimum width is set before resizing, so auto-resize cannot make
                ' Phone columns narrower than 90 pixels.
                column.LayoutInfo.MinimumCellSize = New Size(90, 0)
                column.PerformAutoResize()
            Next

            For Each column In tvwPersonalInformation.ColumnSettings.ColumnSets("Internet").Columns
                column.PerformAutoResize()
            Next

            For Each column In tvwPersonalInformation.ColumnSettings.ColumnSets("Custom Text").Columns
                column.PerformAutoResize()
            Next


        End With


        ' The setting defaults to an empty string when no profile has ever been saved. In that
        ' case, or when the stored file no longer exists, the placeholder rows built above stay in
        ' place.
        Dim lastProfile As String = CStr(GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "lastprofile", ""))

        If lastProfile <> "" Then

            If System.IO.File.Exists(lastProfile) Then

                ' LoadProfile runs before the colours below are set, so the colours are applied
                ' after any rebinding it does.
                LoadProfile(lastProfile)
            End If

        End If


        ' Columns(0) is Detail, shown grey, and Columns(1) is Value, shown cornsilk. The same
        ' pattern repeats for each table.
        tvwPersonalInformation.ColumnSettings.ColumnSets("General").Columns(0).CellAppearance.BackColor = Color.LightGray
        tvwPersonalInformation.ColumnSettings.ColumnSets("General").Columns(1).CellAppearance.BackColor = Color.Cornsilk

        tvwPersonalInformation.ColumnSettings.ColumnSets("Phone").Columns(0).CellAppearance.BackColor = Color.LightGray
        tvwPersonalInformation.ColumnSettings.ColumnSets("Phone").Columns(1).CellAppearance.BackColor = Color.Cornsilk

        tvwPersonalInformation.ColumnSettings.ColumnSets("Internet").Columns(0).CellAppearance.BackColor = Color.LightGray
        tvwPersonalInformation.ColumnSettings.ColumnSets("Internet").Columns(1).CellAppearance.BackColor = Color.Cornsilk

        tvwPersonalInformation.ColumnSettings.ColumnSets("Custom Text").Columns(0).CellAppearance.BackColor = Color.LightGray
        tvwPersonalInformation.ColumnSettings.ColumnSets("Custom Text").Columns(1).CellAppearance.BackColor = Color.Cornsilk

    End Sub

    ''' <summary>
    ''' Stores the press point in the tree's client coordinates so MouseMove can measure movement
    ''' from it.
    ''' </summary>
    Private Sub tvwPersonalInformation_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwPersonalInformation.MouseDown
        lastMouseDownPoint = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' A drag starts only while the left button is held and the pointer has left a DragSize
    ''' rectangle centred on the press point. For example, with DragSize 4x4 and a press at
    ''' (100,50), the rectangle spans x 98 to 101 and y 48 to 51. A move to (102,50) then starts a
    ''' drag, as long as a node is under the pointer.
    ''' </summary>
    Private Sub tvwPersonalInformation_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwPersonalInformation.MouseMove
        Dim thisTree As Infragistics.Win.UltraWinTree.UltraTree
        thisTree = CType(sender, Infragistics.Win.UltraWinTree.UltraTree)

        If e.Button = MouseButtons.Left Then

            Dim mouseCurrentPoint As New System.Drawing.Point(e.X, e.Y)
            Dim dragRect As New System.Drawing.Rectangle(lastMouseDownPoint, System.Windows.Forms.SystemInformation.DragSize)

            ' Shifting the corner by half the size centres the rectangle on the press point.
            ' CInt(4 / 2) gives 2.
            dragRect.X = dragRect.X - CInt(System.Windows.Forms.SystemInformation.DragSize.Width / 2)
            dragRect.Y = dragRect.Y - CInt(System.Windows.Forms.SystemInformation.DragSize.Height / 2)


            If Not dragRect.Contains(mouseCurrentPoint) Then
                ' The node under the pointer is used only as a check. The data handed to
                ' DoDragDrop is the tree's ActiveNode.
                If thisTree.GetNodeFromPoint(e.X, e.Y) IsNot Nothing Then
                    thisTree.DoDragDrop(thisTree.ActiveNode, DragDropEffects.All)
                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens in the Profiles folder under the startup path, adds .abcp when no extension
    ''' is typed, and asks before overwriting. Cancelling does nothing.
    ''' </summary>
    Private Sub cmdSaveProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveProfile.Click

        Dim saveFileDialog As New SaveFileDialog
        saveFileDialog.InitialDirectory = Application.StartupPath & "\Profiles\"
        saveFileDialog.RestoreDirectory = True

        saveFileDialog.OverwritePrompt = True
        saveFileDialog.AddExtension = True
        saveFileDialog.DefaultExt = "abcp"

        saveFileDialog.Filter = "BRITEREX Business Card Profile (*.abcp)|*.abcp"


        If saveFileDialog.ShowDialog = DialogResult.OK Then

            Me.tvwPersonalInformation.Update()
            ' WriteXml writes the rows of all four tables, and LoadProfile reads them back with
            ' ReadXml.
            Me.myDataSet.WriteXml(saveFileDialog.FileName)
            ' Recording the path lets the next Load of this control reopen this profile
            ' automatically.
            GlobalDefinitions.TheXmlSettings.SaveSetting("BRITEREX Business Card Creator", "Application Settings", "lastprofile", saveFileDialog.FileName)

        End If

    End Sub

    ''' <summary>
    ''' CheckFileExists stops the dialog from returning a path that does not exist, and Multiselect
    ''' is off, so exactly one file reaches LoadProfile.
    ''' </summary>
    Private Sub cmdLoadProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadProfile.Click

        Dim openProfileDialog As New OpenFileDialog
        openProfileDialog.InitialDirectory = Application.StartupPath & "\Profiles\"
        openProfileDialog.RestoreDirectory = True
        openProfileDialog.CheckFileExists = True
        openProfileDialog.DefaultExt = "abcp"
        openProfileDialog.Filter = "BRITEREX Business Card Profile (*.abcp)|*.abcp"
        openProfileDialog.Multiselect = False

        If openProfileDialog.ShowDialog = DialogResult.OK Then

            LoadProfile(openProfileDialog.FileName)

        End If


    End Sub


    ''' <summary>
    ''' Clear empties the rows of every table but keeps the tables and columns, so ReadXml fills the
    ''' same tables that the ColumnSets settings refer to. Both the Load handler and the Load
    ''' Profile button call this.
    ''' </summary>
    Private Sub LoadProfile(ByVal fileName As String)

        Me.myDataSet.Clear()

        Me.myDataSet.ReadXml(fileName)

        ' The tree is detached and its nodes are cleared before the DataSet is assigned again, so
        ' it rebuilds its nodes from the reloaded rows.
        tvwPersonalInformation.SetDataBinding(Nothing, Nothing)
        tvwPersonalInformation.Nodes.Clear()
        tvwPersonalInformation.DataSource = Me.myDataSet

        tvwPersonalInformation.ExpandAll()


    End Sub


    ''' <summary>
    ''' Carries the double-clicked tree node to handlers of InformationNodeDoubleClicked.
    ''' </summary>
    Public Class InformationNodeDoubleClickedEventArgs
        Inherits System.EventArgs

        Dim _node As Infragistics.Win.UltraWinTree.UltraTreeNode

        Public Property Node() As Infragistics.Win.UltraWinTree.UltraTreeNode
            Get
                Return _node
            End Get
            Set(ByVal Value As Infragistics.Win.UltraWinTree.UltraTreeNode)
                _node = Value
            End Set
        End Property


        Public Sub New(ByVal informationNode As Infragistics.Win.UltraWinTree.UltraTreeNode)
            MyBase.New()

            Node = informationNode

        End Sub

    End Class

    ''' <summary>
    ''' Raised with the tree, not this control, as the sender.
    ''' </summary>
    Public Event InformationNodeDoubleClicked(ByVal sender As Object, ByVal e As InformationNodeDoubleClickedEventArgs)
    ''' <summary>
    ''' Does nothing when no node is selected. Otherwise it takes the single selected node, and only
    ''' a node with a parent raises the event.
    ''' </summary>
    Private Sub tvwPersonalInformation_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwPersonalInformation.DoubleClick
        Dim thisTree As Infragistics.Win.UltraWinTree.UltraTree
        thisTree = CType(sender, Infragistics.Win.UltraWinTree.UltraTree)

        If thisTree.SelectedNodes.Count = 0 Then
            Exit Sub
        End If

        If thisTree.SelectedNodes(0).Parent IsNot Nothing Then
            RaiseEvent InformationNodeDoubleClicked(sender, New InformationNodeDoubleClickedEventArgs(thisTree.SelectedNodes(0)))
        End If


    End Sub

End Class
