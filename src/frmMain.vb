Option Explicit On 

''' <summary>
''' Binds the data grid to the customer data, saves only the edited rows, and sizes the grid to fit
''' the window.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Holds the data set from the last load and is Nothing until then, so Save does nothing before
    ''' Load.
    ''' </summary>
    Private m_oDS As DataSet

    ''' <summary>
    ''' Values 0, 1 and 2 must match the Tag strings on the Exit, Load and Save toolbar
    ''' buttons.
    ''' </summary>
    Private Enum meBtn
        meBtn_Exit
        meBtn_Load
        meBtn_Save
    End Enum

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmMain())
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeControls()

    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ResizeControls()

    End Sub

    Private Sub ResizeControls()
        ' For example, an 800 by 500 window with a 39-high toolbar gives a 770 by 401 grid at (15,
        ' 54).
        grdData.Size = New System.Drawing.Size(Me.Size.Width - 30, Me.Size.Height - tlb.Size.Height - 60)
        grdData.Location = New System.Drawing.Point(15, tlb.Size.Height + 15)

    End Sub

    Private Sub tlb_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb.ButtonClick
        Select Case e.Button.Tag
            Case meBtn.meBtn_Exit
                Me.Dispose()

            Case meBtn.meBtn_Load
                LoadData()

            Case meBtn.meBtn_Save
                SaveData()

        End Select

    End Sub

    Private Sub LoadData()
        Dim oBO As BusinessServices.Customer = New BusinessServices.Customer

        grdData.DataBindings.Clear()

        ' Replaces the whole data set, so any unsaved edits are discarded.
        m_oDS = oBO.GetData()
        grdData.DataSource = m_oDS.Tables("Customer")
        grdData.Enabled = True

        oBO = Nothing

    End Sub

    Private Sub SaveData()
        Dim oBO As BusinessServices.Customer = New BusinessServices.Customer
        Dim oDSChanges As DataSet
        Dim sMsg As String
        Dim nRet As Long

        If m_oDS Is Nothing Then
            Exit Sub

        End If

        If m_oDS.HasChanges = False Then
            Exit Sub

        End If

        ' Holds only the added, changed or deleted rows, so the save sends just those rows.
        oDSChanges = m_oDS.GetChanges

        ' Counts only the first table, so three edited rows reads "these 3 rows".
        sMsg = "Are you sure you want to save these " & oDSChanges.Tables(0).Rows.Count & " rows to the database?"

        nRet = MsgBox(sMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Save Records")

        Select Case nRet
            Case MsgBoxResult.Yes
                Try
                    ' If SaveData throws, the reload is skipped and the edits stay in m_oDS, so
                    ' the user can try again.
                    sMsg = oBO.SaveData(oDSChanges)
                    '...Need to reload data.
                    LoadData()

                Catch eXcp As Exception
                    sMsg = "Error saving data." & vbCrLf & vbCrLf & eXcp.Message

                Finally
                    ' Runs on both paths and shows either the text from SaveData or the error
                    ' text.
                    MsgBox(sMsg, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Information, "Save Records")

                End Try

            Case Else
                Exit Select

        End Select

        oDSChanges = Nothing
        oBO = Nothing

    End Sub

End Class
