' Lets the user pick or create a District, Block and Panchayat as nested folders under the
' Election folder beside the executable, and attach a voterlist_.accdb database to the chosen
' Panchayat folder. The three combo boxes cascade: each lists the subfolders of the folder named
' by the boxes above it, and leaving the District or Block box reloads the lists below. A database
' comes either from the copy beside the executable (change source) or from a file the user picks
' (import). On success the choice is written to the first three lines of LastWork.txt, read back
' into the boxes and the FrmVoterList caption, and the form is disposed.
Imports System.IO

Public Class FrmCreateGP

    ''' <summary>
    ''' Root of the District/Block/Panchayat folder tree; the create buttons, the combo loaders and
    ''' the Load handler all build their paths from here.
    ''' </summary>
    ReadOnly currentDirectory As String = Application.StartupPath & "\Election\"

    Private Sub BtnChangeSource_Click(sender As Object, e As EventArgs) Handles BtnChangeSource.Click

        ' Checks run from the top level down, so the message names the highest level that is
        ' missing. A level counts as selected only when its text exactly matches an item already
        ' in its list, which means a folder that exists.
        If Not IsDistrictSelected() Then
            ShowMessage("Please Select or Create a New District", "Block Checking")
        ElseIf Not IsBlockSelected() Then
            ShowMessage("Please Select or Create a New Block", "Block Checking")
        ElseIf Not IsPanchayatSelected() Then
            ShowMessage("Please Select or Create a New Panchayat", "Block Checking")
        Else
            Dim newPath As String = Path.Combine(Application.StartupPath, "Election", CmbDistrict.Text, CmbBlock.Text, CmbGP.Text)

            ' An existing database in the Panchayat folder is kept as it is. Only a missing one is
            ' copied from the voterlist_.accdb beside the executable, and success is reported in
            ' both cases.
            If Not File.Exists(Path.Combine(newPath, "voterlist_.accdb")) Then
                Dim sourcePath As String = Path.Combine(Application.StartupPath, "voterlist_.accdb")
                My.Computer.FileSystem.CopyFile(sourcePath, Path.Combine(newPath, "voterlist_.accdb"))
            End If

            ShowMessage("Data Source Changed Successfully", "Success")
            ' SaveSelections must run before DefaultName_Change, because DefaultName_Change reads
            ' LastWork.txt back. In the reverse order the boxes and caption would show the
            ' previous selection.
            SaveSelections()
            DefaultName_Change()
            Dispose()
        End If
    End Sub

    Private Sub ShowMessage(message As String, title As String)
        MessageBox.Show(Me, message, title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Sets the three box texts and the FrmVoterList caption from the first three lines of
    ''' LastWork.txt. A missing file or one with fewer than three lines changes nothing. For
    ''' example, the lines D1, B2 and G3 give the caption "D1 - B2 - G3".
    ''' </summary>
    Sub DefaultName_Change()

        Dim lastWorkFile = Path.Combine(Application.StartupPath, "LastWork.txt")

        If Not File.Exists(lastWorkFile) Then Return

        Dim lines = File.ReadAllLines(lastWorkFile)

        If lines.Length < 3 Then Return

        CmbDistrict.Text = lines(0)

        CmbBlock.Text = lines(1)

        CmbGP.Text = lines(2)

        FrmVoterList.Text = $"{lines(0)} - {lines(1)} - {lines(2)}"

    End Sub

    ''' <summary>
    ''' Replaces the combo's items with the bare names of the immediate subfolders of sPath. When
    ''' sPath does not exist the old items are kept rather than cleared, which is why the LostFocus
    ''' handlers clear the list first.
    ''' </summary>
    Private Shared Sub Load_Combo(combo As ComboBox, sPath As String)
        If Directory.Exists(sPath) Then
            Dim d = Directory.GetDirectories(sPath)
            combo.Items.Clear()
            For Each s In d
                combo.Items.Add(Path.GetFileName(s))
            Next
        End If
    End Sub

    Private Sub BtnDistrict_Click(sender As Object, e As EventArgs) Handles BtnDistrict.Click

        ' "Select" is the placeholder the LostFocus handlers put into the lower boxes, so it is
        ' refused as a folder name.
        If CmbDistrict.Text = "Select" Then
            MessageBox.Show(Me, "'Select' is not a valid District", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim districtPath As String = Path.Combine(currentDirectory, CmbDistrict.Text)

        ' Reloading the list after creation makes the new name an exact item, so the
        ' IsDistrictSelected check passes for it later. An existing folder is only reported.
        If Not Directory.Exists(districtPath) Then
            Directory.CreateDirectory(districtPath)
            MessageBox.Show(Me, "New District created successfully", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Load_Combo(CmbDistrict, currentDirectory)
        Else
            MessageBox.Show(Me, "District already exists", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub BtnBlock_Click(sender As Object, e As EventArgs) Handles BtnBlock.Click

        If CmbBlock.Text = "Select" Then
            MessageBox.Show(Me, "'Select' is not a valid Block", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The Block folder goes under whatever the District box shows. CreateDirectory also
        ' creates that District folder if it is missing.
        Dim BlockPath As String = Path.Combine(currentDirectory, CmbDistrict.Text, CmbBlock.Text)

        If Not Directory.Exists(BlockPath) Then
            Directory.CreateDirectory(BlockPath)
            MessageBox.Show(Me, "New Block created successfully", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Load_Combo(CmbBlock, Path.Combine(currentDirectory, CmbDistrict.Text))
        Else
            MessageBox.Show(Me, "Block already exists", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub BtnGP_Click(sender As Object, e As EventArgs) Handles BtnGP.Click

        If CmbGP.Text = "Select" Then
            MessageBox.Show(Me, "'Select' is not a valid Panchayat", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The folder is built from all three box texts, and any missing District or Block folder
        ' on the way is created with it.
        Dim gpPath As String = Path.Combine(currentDirectory, CmbDistrict.Text, CmbBlock.Text, CmbGP.Text)

        If Not Directory.Exists(gpPath) Then
            Directory.CreateDirectory(gpPath)
            MessageBox.Show(Me, "New Panchayat created successfully", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Load_Combo(CmbGP, Path.Combine(currentDirectory, CmbDistrict.Text, CmbBlock.Text))
        Else
            MessageBox.Show(Me, "Panchayat already exists", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub FrmCreateGP_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim lastWorkFile = Path.Combine(Application.StartupPath, "LastWork.txt")

        ' The start writes LastWork.txt with placeholder lines when it is missing or short, so it
        ' holds at least three.
        Dim lines = File.ReadAllLines(lastWorkFile)

        ' This is the Block folder of the saved selection, whose subfolders are the Panchayats.
        Dim gpPath As String = Path.Combine(currentDirectory, lines(0), lines(1))

        ' Load districts into the ComboBox
        CmbGP.DataSource = Nothing
        Load_Combo(CmbDistrict, currentDirectory)
        Load_Combo(CmbBlock, Path.Combine(currentDirectory, lines(0)))
        Load_Combo(CmbGP, gpPath)

        ' The lists are filled first, and then the saved names are put back into the box texts.
        DefaultName_Change()

        CmbGP.TabIndex = 0
    End Sub

    Private Sub CmbBlock_LostFocus(sender As Object, e As EventArgs) Handles CmbBlock.LostFocus
        ' Empty text or text containing a space is refused and the Panchayat box is left as it is.
        ' Otherwise the Panchayat box is reset to the placeholder and refilled from the new Block
        ' folder.
        If String.IsNullOrWhiteSpace(CmbBlock.Text) OrElse CmbBlock.Text.Contains(" ") Then
            MessageBox.Show(Me, "Please select or create a valid Block", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            CmbGP.Text = "Select"
            Dim gpPath As String = Path.Combine(currentDirectory, CmbDistrict.Text, CmbBlock.Text)

            CmbGP.DataSource = Nothing 'to empty the CmbGP Data
            CmbGP.Items.Clear() 'to empty the CmbGP list in dropdown menu
            Load_Combo(CmbGP, gpPath)
        End If
    End Sub

    Private Sub CmbDistrict_LostFocus(sender As Object, e As EventArgs) Handles CmbDistrict.LostFocus
        If String.IsNullOrWhiteSpace(CmbDistrict.Text) OrElse CmbDistrict.Text.Contains(" ") Then
            MessageBox.Show(Me, "Please select or create a valid District", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' Both lower boxes are reset, but only the Block list is reloaded here. The Panchayat
            ' list keeps its old items until the Block box loses focus.
            CmbBlock.Text = "Select"
            CmbGP.Text = "Select"
            Dim DistrictTxt As String = CmbDistrict.Text
            Dim blckPath As String = Path.Combine(currentDirectory, DistrictTxt)

            CmbBlock.DataSource = Nothing 'to empty the CmbBlock Data
            CmbBlock.Items.Clear() 'to empty the CmbBlock list in dropdown menu
            Load_Combo(CmbBlock, blckPath)
        End If
    End Sub

    Private Sub btn_Import_Click(sender As Object, e As EventArgs) Handles btn_Import.Click

        If Not IsDistrictSelected() Then
            MessageBox.Show(Me, "Please Select or Create a valid District", "District Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If Not IsBlockSelected() Then
            MessageBox.Show(Me, "Please Select or Create a valid Block", "Block Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If Not IsPanchayatSelected() Then
            MessageBox.Show(Me, "Please Select or Create a valid Panchayat", "GP Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim newPath As String = Path.Combine(Application.StartupPath, "Election", CmbDistrict.Text, CmbBlock.Text, CmbGP.Text)

        ' Import only goes into a Panchayat folder that has no database yet. An existing one is
        ' reported and left untouched.
        If Not File.Exists(Path.Combine(newPath, "voterlist_.accdb")) Then
            CopyVoterListFile(newPath)
            ' A cancelled or rejected file choice copies nothing, and the form stays open.
            If Not File.Exists(Path.Combine(newPath, "voterlist_.accdb")) Then Exit Sub
            SaveSelections()
            DefaultName_Change()
            Dispose()
        Else
            MessageBox.Show(Me, "Already have a database in " & CmbGP.Text & " GP" & vbCrLf & "Data Import and Data Source couldnot success !!!", "Failled", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub CopyVoterListFile(newPath As String)
        ' An empty string means the dialog was cancelled or the picked file was rejected.
        Dim sourcePath As String = fileAndExtensionChecking()

        If String.IsNullOrEmpty(sourcePath) Then Exit Sub

        ' The picked file itself is copied, under the name the panchayat database has.
        Dim destinationPath As String = Path.Combine(newPath, "voterlist_.accdb")
        ' CopyFile is called without overwrite, and the caller has already checked that the
        ' destination is missing.
        My.Computer.FileSystem.CopyFile(sourcePath, destinationPath)

        MessageBox.Show(Me, "Data Import and Data Source Changed Successfully", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Function IsDistrictSelected() As Boolean
        ' FindStringExact ignores case and returns -1 when no item matches, so a name that is
        ' typed in but not yet created counts as not selected.
        Return CmbDistrict.FindStringExact(CmbDistrict.Text) > -1
    End Function

    Private Function IsBlockSelected() As Boolean
        Return CmbBlock.FindStringExact(CmbBlock.Text) > -1
    End Function

    Private Function IsPanchayatSelected() As Boolean
        Return CmbGP.FindStringExact(CmbGP.Text) > -1
    End Function

    Private Sub SaveSelections()
        Dim lastWorkFile As String = Path.Combine(Application.StartupPath, "LastWork.txt")
        ' Only the first three lines are replaced. Any lines after them are written back
        ' unchanged.
        Dim lines As String() = File.ReadAllLines(lastWorkFile)
        lines(0) = CmbDistrict.Text
        lines(1) = CmbBlock.Text
        lines(2) = CmbGP.Text
        File.WriteAllLines(lastWorkFile, lines)
    End Sub

    Private Function fileAndExtensionChecking() As String
        Using fileDialog As New OpenFileDialog() With {
            .Title = "Select a File",
            .Filter = "Access Files (*.accdb)|*.accdb|All Files (*.*)|*.*"
        }

            If fileDialog.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = fileDialog.FileName
                Dim folderPath As String = Path.GetDirectoryName(filePath)
                Dim fileNameWithoutExtension As String = Path.GetFileNameWithoutExtension(filePath)
                Dim fileExtension As String = Path.GetExtension(filePath)

                Dim requiredStartString As String = "voterlist_"
                Dim requiredExtension As String = ".accdb"

                Dim getFiles() As String = Directory.GetFiles(folderPath)
                ' The name only has to contain "voterlist_" somewhere, so "old_voterlist_2.accdb"
                ' passes. The extension is compared ignoring case, and a file chosen under the All
                ' Files filter is still checked here.
                If fileNameWithoutExtension.Contains(requiredStartString) AndAlso fileExtension.Equals(requiredExtension, StringComparison.OrdinalIgnoreCase) Then
                    Return filePath
                Else
                    MessageBox.Show("The file does not exist or the file name does not match " & vbCrLf & "as per database 'voterlist_'", "File Not Found or Name Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return String.Empty
                End If
            End If
        End Using

        ' Reached when the dialog is cancelled.
        Return String.Empty
    End Function

End Class
