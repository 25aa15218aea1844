' Fills a grid with Access files, either every .accdb under a chosen block folder or one chosen GP
' file. It then copies house numbers and names into each listed file's voterlist table, on a
' background thread. The browse handler sets the path and calls Load_Files to build the grid.
' BtnUpdate starts LoadGrid, which reads the controls through Invoke and reports progress through
' UpdateLabel. For each file, LoadGrid reads source rows through My_Connection.con and writes them
' into that file.
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading

Public Class FrmUpdateHouseNo

    Dim myThread As New System.Threading.Thread(AddressOf LoadGrid)
    Dim currentFile As String
    Public Delegate Sub UpdateLabelInvoker(ByVal txt As String)
    ''' <summary>
    ''' LastWork.txt is read when the form is constructed, and its first three lines name the folder
    ''' under Election. A file with fewer than three lines throws before the form exists.
    ''' </summary>
    Dim filepath As String = Application.StartupPath & "\LastWork.txt"
    Dim line() As String = File.ReadAllLines(filepath)
    Dim dataPath As String = Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))

    ''' <summary>
    ''' Points at voterlist_.accdb in that folder; LoadGrid opens and closes it once per listed
    ''' file.
    ''' </summary>
    Dim conn As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" + dataPath + "\voterlist_.accdb;Persist Security Info=False;")
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        If RdoBlock.Checked = True Then
            RdoGp.Checked = False
            Fbd1.SelectedPath = "C:\Election\"
            If Fbd1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                TxtBrowseFolder.Text = Fbd1.SelectedPath
                ' A cancelled dialog leaves the list as it was.
                Load_Files()
            End If
        ElseIf RdoGp.Checked = True Then
            Opd1.InitialDirectory = "C:\Election\"
            Opd1.Title = "Open a GP Database File"
            Opd1.Filter = "Access DB Files|*.accdb"

            If (Opd1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                TxtBrowseFolder.Text = Opd1.FileName
                Load_Files()
            End If
        End If
    End Sub

    Private Sub Load_Files()
        Dim dt As New DataTable
        dt.Columns.Add("GP")
        dt.Columns.Add("File Name")
        dt.Columns.Add("Completed")
        If RdoBlock.Checked = True Then
            ' Searches subfolders too. The GP column takes the name of the folder directly holding
            ' each file, so C:\Election\B1\GP3\x.accdb gives GP3 and x.accdb.
            Dim files = Directory.GetFiles(TxtBrowseFolder.Text, "*.accdb", SearchOption.AllDirectories)
            For i = 0 To files.Length - 1
                Dim f As New FileInfo(files(i))
                Dim dr As DataRow = dt.NewRow()
                dr(0) = System.IO.Path.GetFileName(System.IO.Path.GetDirectoryName(files(i)))
                dr(1) = f.Name
                dr(2) = ""
                dt.Rows.Add(dr)
            Next
        Else
            ' GP mode lists one row, with the GP column taken from the chosen file's parent folder
            ' in the same way.
            Dim files = Path.GetFileName(TxtBrowseFolder.Text)
            Dim dr As DataRow = dt.NewRow()
            dr(0) = System.IO.Path.GetFileName(System.IO.Path.GetDirectoryName(TxtBrowseFolder.Text))
            dr(1) = files
            dr(2) = ""
            dt.Rows.Add(dr)
        End If

        Me.Dgv1.DataSource = dt

    End Sub

    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles BtnUpdate.Click
        LblMessage.Text = ""
        ' A fresh Thread is needed for each click, because a thread that has finished cannot be
        ' started again.
        myThread = New Thread(AddressOf LoadGrid)
        myThread.Start()
    End Sub
    Public Sub UpdateLabel(ByVal text As String)
        System.Threading.Thread.Sleep(2)
        If LblMessage.InvokeRequired Then
            ' Marshals the call to the UI thread, where it re-enters UpdateLabel and
            ' InvokeRequired is false.
            LblMessage.Invoke(New UpdateLabelInvoker(AddressOf UpdateLabel), New Object() {text})
        Else
            LblMessage.Text = text
        End If
    End Sub
    Sub LoadGrid()
        currentFile = ""
        Dim i As Integer = 0
        UpdateLabel("House No Update is Processing Now.....")
        For Each row As DataGridViewRow In Dgv1.Rows
            ' The controls are read on the UI thread that owns them.
            Invoke(Sub()
                       If RdoBlock.Checked = True Then
                           ' Rebuilds the full path from the two columns Load_Files split it into;
                           ' i tracks the grid row and advances after each file.
                           currentFile = TxtBrowseFolder.Text & "\" & Dgv1.Rows(i).Cells(0).Value.ToString & "\" & Dgv1.Rows(i).Cells(1).Value.ToString
                       ElseIf RdoGp.Checked = True Then
                           currentFile = TxtBrowseFolder.Text
                       End If
                   End Sub)
            UpdateLabel("Getting File Name.....")
            UpdateLabel(currentFile)
            System.Threading.Thread.Sleep(1000)
            UpdateLabel("Updating HouseNo.....")
            Dim fileConn As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" + currentFile + ";Persist Security Info=False;")
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Open()

            ' Gives the distinct part numbers in the target file; each one drives one source query
            ' below.
            Dim query As String = "Select acpartno from voterlist group by acpartno"

            If fileConn.State = ConnectionState.Open Then
                fileConn.Close()
            End If
            fileConn.Open()
            Dim cmd As New OleDbCommand(query, fileConn)
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader

            Dim partNos As New ArrayList()
            While dr.Read()
                For k = 0 To dr.FieldCount - 1
                    partNos.Add(dr(k))
                Next
            End While
            Dim comstr As String = String.Empty
            ' Each part number must convert to Integer, or the loop throws.
            For Each partNo As Integer In partNos
                ' AC_no is fixed at 122. Ordering by serial keeps the progress messages running in
                ' serial order.
                comstr = "Select AC_no, Part_No, sl_no_in_part,house_No,voternm,voter_surnm,rname,rsurname  from Main Where AC_no=122 and Part_No=" & partNo & " order by Part_No, sl_no_in_part"
                Dim dt As New DataTable
                Dim adap As New OleDbDataAdapter(comstr, My_Connection.con)
                adap.Fill(dt)
                Dim j As Integer = 1
                For Each r As DataRow In dt.Rows
                    ' OLE DB binds the ? markers by position, not by name, so the AddWithValue
                    ' calls must follow the Set list's order. The key values from the source row
                    ' are written straight into the text.
                    Dim sqlhouseupdate As String = " Update voterlist
                            Set houseno=?, nm=?, surname=?,rname=?,rsurname=? 
                             where acno=" & r(0) & " and acpartno=" & r(1) & " and aclistno=" & r(2) & ""
                    If fileConn.State = ConnectionState.Open Then
                        fileConn.Close()
                    End If
                    ' The file connection is reopened for every row.
                    fileConn.Open()
                    Dim updatecommand As New OleDbCommand(sqlhouseupdate, fileConn)
                    updatecommand.Parameters.AddWithValue("@houseno", r(3).ToString())
                    updatecommand.Parameters.AddWithValue("@nm", r(4).ToString())
                    updatecommand.Parameters.AddWithValue("@surname", r(5).ToString())
                    updatecommand.Parameters.AddWithValue("@rname", r(6).ToString())
                    updatecommand.Parameters.AddWithValue("@rsurname", r(7).ToString())
                    updatecommand.ExecuteNonQuery()
                    ' With 8 rows, the third row gives 3/8*100 = 37.5. Math.Round rounds halves to
                    ' even, so it shows 38.
                    Dim percentage As Double = Math.Round((j / dt.Rows.Count) * 100)
                    UpdateLabel(r(0) & "-" & r(1) & "-" & r(2) & " - " & percentage & " % data is updated House No")
                    j += 1
                Next
            Next
            ' The file is done, so its reader and both connections are let go.
            dr.Close()
            fileConn.Close()
            conn.Close()
            i += 1
        Next
    End Sub
End Class
