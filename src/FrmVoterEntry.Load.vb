Imports System.Data.OleDb
Imports System.IO

Partial Public Class FrmVoterEntry
    Inherits System.Windows.Forms.Form

    Private Sub FrmVoterEntry_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The print button depends on the exact mode text shown on FrmVoterList.
            BtnPrint.Enabled = FrmVoterList.LblMode.Text = "Admin Mode" OrElse FrmVoterList.LblMode.Text = "Demo Operator"
            CmbCategory.Text = "Select"
            ' Find and Replace works on the area open here; closing this form disables it.
            FrmVoterList.MnuFindnReplace.Enabled = True

            ' GROUP BY lists each area name once.
            AutoGetData(CmbAreaName, "SELECT NAM FROM area GROUP BY NAM", conn)
            LoadAreaFields()
            DatagridColumnSize_Change()
            ApplyConditionalRowFormatting()

        Catch ex As Exception
            ' Only the message is logged, not the stack trace.
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("An unexpected error occurred: " & ex.Message)
        End Try

    End Sub

    Sub LoadVoterGrid()
        ' If the grid has data (more than just headers) and LblAreaID.Text is not numeric, exit.
        If Dgv1.Rows.Count > 0 AndAlso Not IsNumeric(LblAreaID.Text) Then
            ' This returns only when the grid already has rows. An empty grid with a non-numeric
            ' area ID still runs the query.
            Return
        End If

        ' Remember the current cell position before refreshing data
        Dim currentRowIndex As Integer = If(Dgv1.CurrentRow IsNot Nothing, Dgv1.CurrentRow.Index, -1)
        Dim currentColumnIndex As Integer = If(Dgv1.CurrentCell IsNot Nothing, Dgv1.CurrentCell.ColumnIndex, 0)

        Dim sql As String
        Dim dt As DataTable

        Try
            If conn.State = ConnectionState.Closed Then conn.Open()

            ' Load data
            sql = "Select slno, houseno, " &
              "[nm] & ' ' & [surname] & '/' & [rtype] & '-' & [rname] & ' ' & [rsurname] AS Name, " &
              "sex, age, aclistno, acpartno, statustype, idcard_no " &
              "FROM voterlist " &
              "WHERE areaid=? " &
              "ORDER BY slno"

            ' Fill DataTable
            dt = New DataTable
            Using da As New OleDbDataAdapter(sql, conn)
                ' OLE DB binds parameters by position to the ? in the query, so the name given
                ' here is not used. Keep one value per ? in the same order.
                da.SelectCommand.Parameters.AddWithValue("@areaid", LblAreaID.Text)
                da.Fill(dt)
            End Using

            ' Bind data to DataGridView
            Dgv1.DataSource = dt
            Dgv1.AutoGenerateColumns = True ' Automatically generate columns
            DatagridColumnSize_Change()

            ' Disable sorting for all columns
            For Each column As DataGridViewColumn In Dgv1.Columns
                ' Rows arrive ordered by slno, and the saved row index is restored by position.
                ' Header sorting would reorder the rows and break both.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' Apply conditional formatting to the new rows
            ApplyConditionalRowFormatting()

            ' Restore cursor position
            If Dgv1.Rows.Count > 0 Then
                ' Select the first cell first, so a saved row that no longer exists after the
                ' refresh falls back to row 0.
                Dgv1.CurrentCell = Dgv1.Rows(0).Cells(0)
            End If

            If currentRowIndex >= 0 AndAlso currentRowIndex < Dgv1.Rows.Count Then
                ' The saved column index is reused as is, on the basis that the same columns come
                ' back.
                Dgv1.CurrentCell = Dgv1.Rows(currentRowIndex).Cells(currentColumnIndex)
            End If

            ' Set properties to disallow column reordering and enable cell editing
            Dgv1.AllowUserToOrderColumns = False
            ' Columns 5 and 6 are aclistno and acpartno only because of their position in the
            ' SELECT list. Reordering that list changes which columns can be edited.
            Dgv1.Columns(5).ReadOnly = False
            Dgv1.Columns(6).ReadOnly = False

            ' Refresh UI
            Dgv1.Refresh()

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error loading data: " & ex.Message)
        Finally
            ' The connection is closed here even if it was already open before this call.
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

End Class
