' Shows how a license's quota is split across postoffices and lets the user edit that split in a
' grid whose columns are name, consumption and allocation. Assigning License fills the grid from
' the postoffice enumeration and the license's stored per-postoffice settings. Edits to the
' allocation column are clamped between the row's consumption and the quota left over by the other
' rows. Apply writes every row back to the license and saves it. A shared flag silences the
' cell-change handler whenever code itself writes cells.
Imports CylaTia.Administration
Imports CylaTia.Licensing

Public Class PostofficeAllocation

    'did i mention that storing state in the form was a bad idea?
    Private _License As License
    Public Property License() As License
        Get
            Return _License
        End Get
        Set(ByVal value As License)
            _License = value
            ' Setting the license repopulates the grid straight away, so the form's controls must
            ' already exist.
            LoadAllocation()
        End Set
    End Property

    Public Event DisplayRefreshed()
    Private Sub RaiseDisplayRefreshed()
        RaiseEvent DisplayRefreshed()
    End Sub

    ''' <summary>
    ''' True while code is writing cells, so CellValueChanged skips its clamping and recount during
    ''' those writes.
    ''' </summary>
    Private SettingValuesProgrammatically As Boolean = False

    Private Sub SetControlStatus()
        Dim Enabled As Boolean = False
        If Not License Is Nothing Then
            If License.IsActivated Then
                ' Editing is possible only for an activated license that has not expired (compared
                ' in UTC) and has a positive quota.
                Enabled = License.Expiry > Date.UtcNow And License.QuotaAllowance > 0
            End If
        End If
        AllocationEnabledCheckbox.Enabled = Enabled
        ' The grid is editable only when the checkbox is both checked and enabled.
        AllocationList.Enabled = AllocationEnabledCheckbox.Checked And AllocationEnabledCheckbox.Enabled
        RefreshButton.Enabled = Enabled
        ApplyButton.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Subtracts the allocation-column total from the quota, skipping the row at RowIndexExclusion
    ''' (-1 skips none) and counting unparseable cells as zero. With quota 10, rows 3, 4 and 2, and
    ''' row 1 excluded, it returns 10 - 5 = 5. The result can be negative, and it is 0 when no
    ''' license is set.
    ''' </summary>
    Private Function GetUnallocatedLicensesCount(Optional ByVal RowIndexExclusion As Integer = -1) As Integer
        Dim UnallocatedLicensesCount As Integer = 0
        If Not License Is Nothing Then
            Dim AllocatedLicensesCount As Integer = 0
            For Each Row As DataGridViewRow In AllocationList.Rows
                If Not Row.Index = RowIndexExclusion Then
                    Dim ThisRowsAllocation As Integer
                    Try
                        ThisRowsAllocation = CInt(Row.Cells(2).Value)
                    Catch ex As Exception
                        ThisRowsAllocation = 0
                    End Try
                    AllocatedLicensesCount += ThisRowsAllocation
                End If
            Next

            UnallocatedLicensesCount = License.QuotaAllowance - AllocatedLicensesCount
        End If
        Return UnallocatedLicensesCount
    End Function

    Private Sub UpdateUnallocatedLicensesDisplay()
        UnallocatedLicensesDisplay.Text = CStr(GetUnallocatedLicensesCount())
    End Sub

    Public Sub LoadAllocation()
        SettingValuesProgrammatically = True
        ' The flag is already set, so clearing and adding rows does not run the clamping logic.
        AllocationList.Rows.Clear()
        If License Is Nothing Then
            AllocationEnabledCheckbox.Checked = False
        Else
            AllocationEnabledCheckbox.Checked = License.PostofficeAllocationEnabled

            Dim postoffice As New Postoffice
            ' Account, Name and Status are blanked, with Status set to -1, before the first find
            ' and again before each next find.
            postoffice.Host = ""
            postoffice.SetHost()
            postoffice.Account = ""
            postoffice.Name = ""
            postoffice.Status = -1

            ' A result of 1 means a postoffice was found, and the loop keeps going while
            ' FindNextPostoffice returns 1.
            If postoffice.FindFirstPostoffice() = 1 Then
                Do

                    Dim ThisPostofficeAllocation As CylaTia.Licensing.PostofficeAllocation = License.GetPostofficeAllocationSettings(postoffice.Name)

                    ' Cell order here fixes the indices used everywhere else: 0 is name, 1 is
                    ' consumption, 2 is allocation.
                    AllocationList.Rows.Add(ThisPostofficeAllocation.PostofficeName, ThisPostofficeAllocation.Consumption, ThisPostofficeAllocation.Allocation)
                    postoffice.Account = ""
                    postoffice.Name = ""
                    postoffice.Status = -1
                Loop While postoffice.FindNextPostoffice() = 1
            Else
                MsgBox("There do not appear to be any Postoffices defined on this server. If you are using a database, please ensure that the DSN is defined for both 32 and 64 bit environments.", MsgBoxStyle.Critical, "IIS Integration")
            End If
        End If

        SetControlStatus()

        UpdateUnallocatedLicensesDisplay()

        SettingValuesProgrammatically = False
    End Sub

    ''' <summary>
    ''' Expects License to be set. An allocation that cannot be parsed is saved as 0 and also
    ''' written back to its cell as 0.
    ''' </summary>
    Public Sub SaveAllocation()
        License.PostofficeAllocationEnabled = AllocationEnabledCheckbox.Checked
        For Each Row As DataGridViewRow In AllocationList.Rows
            Dim Allocation As Integer
            Try
                Allocation = CInt(Row.Cells(2).Value)
            Catch ex As Exception
                Allocation = 0
                Row.Cells(2).Value = 0
            End Try
            Dim ThisPostofficeAllocation As CylaTia.Licensing.PostofficeAllocation = New CylaTia.Licensing.PostofficeAllocation(CStr(Row.Cells(0).Value), CInt(Row.Cells(1).Value), Allocation)
            License.SetPostofficeAllocationSettings(ThisPostofficeAllocation)
        Next
        License.SavePostofficeAllocation()
    End Sub

    Private Sub AllocationEnabledCheckbox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllocationEnabledCheckbox.CheckedChanged
        SetControlStatus()
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyButton.Click
        SaveAllocation()
    End Sub

    Private Sub AllocationList_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AllocationList.CellValueChanged
        If Not SettingValuesProgrammatically And Not License Is Nothing Then
            ' The edited row is excluded, so this count is the most that row may take.
            Dim UnallocatedLicensesCount As Integer = GetUnallocatedLicensesCount(e.RowIndex)

            Dim Allocation As Integer
            Try
                Allocation = CInt(AllocationList.Item(2, e.RowIndex).Value)
            Catch ex As Exception
                Allocation = 0
            End Try

            Dim Consumption As Integer
            Try
                Consumption = CInt(AllocationList.Item(1, e.RowIndex).Value)
            Catch ex As Exception
                Consumption = 0
            End Try

            If e.ColumnIndex = 2 Then
                SettingValuesProgrammatically = True
                ' With consumption 3 and 5 left unallocated, entering 1 becomes 3 and entering 8
                ' becomes 5. The consumption check comes first, so it wins when consumption
                ' exceeds what is left.
                If Allocation < Consumption Then
                    AllocationList.Item(2, e.RowIndex).Value = Consumption
                ElseIf Allocation > UnallocatedLicensesCount Then
                    AllocationList.Item(2, e.RowIndex).Value = UnallocatedLicensesCount
                End If
                SettingValuesProgrammatically = False
            End If

            UpdateUnallocatedLicensesDisplay()
        End If
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        ' Refreshes the license's allocation settings, reloads the grid from them, and then
        ' notifies DisplayRefreshed listeners.
        License.UpdatePostofficeAllocationSettings()
        LoadAllocation()
        RaiseDisplayRefreshed()
    End Sub
End Class
