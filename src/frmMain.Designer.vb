<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.Container

    Friend WithEvents grdData As System.Windows.Forms.DataGrid
    Friend WithEvents tlb As System.Windows.Forms.ToolBar
    Friend WithEvents btnExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnLoad As System.Windows.Forms.ToolBarButton
    Friend WithEvents btnSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnExit = New System.Windows.Forms.ToolBarButton
        Me.tlb = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.btnLoad = New System.Windows.Forms.ToolBarButton
        Me.btnSave = New System.Windows.Forms.ToolBarButton
        Me.grdData = New System.Windows.Forms.DataGrid
        CType(Me.grdData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Tag = "0"
        Me.btnExit.Text = "Exit"
        '
        'tlb
        '
        Me.tlb.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btnExit, Me.ToolBarButton1, Me.btnLoad, Me.btnSave})
        Me.tlb.DropDownArrows = True
        Me.tlb.Name = "tlb"
        Me.tlb.ShowToolTips = True
        Me.tlb.Size = New System.Drawing.Size(760, 39)
        Me.tlb.TabIndex = 1
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.ToolBarButton1.Text = "ToolBarButton1"
        '
        'btnLoad
        '
        Me.btnLoad.Tag = "1"
        Me.btnLoad.Text = "Load"
        '
        'btnSave
        '
        Me.btnSave.Tag = "2"
        Me.btnSave.Text = "Save"
        '
        'grdData
        '
        Me.grdData.DataMember = ""
        Me.grdData.Enabled = False
        Me.grdData.Location = New System.Drawing.Point(0, 45)
        Me.grdData.Name = "grdData"
        Me.grdData.Size = New System.Drawing.Size(624, 368)
        Me.grdData.TabIndex = 0
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(760, 453)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.tlb, Me.grdData})
        Me.Name = "frmMain"
        Me.Text = "frmMain"
        CType(Me.grdData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
