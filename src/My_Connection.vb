Imports System.Data.OleDb

''' <summary>
''' The shared connection to VoterList.accdb beside the executable: the master roll in Main and
''' the users in Login. It is only created here; each caller opens and closes it.
''' </summary>
Module My_Connection
    Public con As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & Application.StartupPath & "\VoterList.accdb;Persist Security Info=False;")
End Module
