Imports MySql.Data.MySqlClient

Module modGlobal
    ' The program's global values, read from App.config at start.
    Public sMenudesc As String
    Public sAccess As String
    Public sBranCode As String
    Public dsnCompType As String
    Public dsnCompStr As String
    Public scompnameprint As String

    Public Sub Main()
        ReadSettings()
        Application.Run(New ICViewItem)
    End Sub

    Public Sub ReadSettings()
        With ConfigurationManager.AppSettings
            sMenudesc = .Item("sMenudesc")
            sAccess = .Item("sAccess")
            sBranCode = .Item("sBranCode")
            dsnCompType = .Item("dsnCompType")
            dsnCompStr = .Item("dsnCompStr")
            scompnameprint = .Item("scompnameprint")
        End With
    End Sub

    ''' <summary>
    ''' Runs the query on the MySQL/MariaDB database of sCompStr, the only kind the program reads,
    ''' and returns its rows after a leading rowid column that numbers them from 1. Column names
    ''' come back in lower case, as the screens ask for them.
    ''' </summary>
    Public Function getdataseq(ByVal sCompType As String, ByVal sCompStr As String, ByVal sQuery As String) As DataTable
        Dim dtData As New DataTable
        With dtData.Columns.Add("rowid", GetType(Integer))
            .AutoIncrement = True
            .AutoIncrementSeed = 1
        End With
        Using con As New MySqlConnection(sCompStr)
            Dim da As New MySqlDataAdapter(sQuery, con)
            da.Fill(dtData)
        End Using
        For Each col As DataColumn In dtData.Columns
            col.ColumnName = col.ColumnName.ToLower()
        Next
        Return dtData
    End Function

    ''' <summary>
    ''' Lists the codes of the kind asked ("itemcode" or "BRANDCODE") in the HelpList window and
    ''' returns the sField value of the row picked, or sValue when the window closes without a pick.
    ''' </summary>
    Public Function HelpShow(ByVal sHelpType As String, ByVal sFormName As String, ByVal sValue As String, ByVal sField As String, ByVal sBran As String, ByVal sWhere As String) As String
        Dim sQuery As String = ""
        Select Case UCase(sHelpType)
            Case "ITEMCODE"
                sQuery = "select itemcode,itemdesc from icitems where (iscancel is null or iscancel<=0) order by itemcode"
            Case "BRANDCODE"
                sQuery = "select brandcode,branddesc from icitembrands order by brandcode"
        End Select
        Dim frmHelp As New HelpList
        frmHelp.DataGridView1.DataSource = getdataseq(dsnCompType, dsnCompStr, sQuery)
        If frmHelp.ShowDialog() = DialogResult.OK Then
            sValue = frmHelp.DataGridView1.CurrentRow.Cells(sField).Value.ToString()
        End If
        frmHelp.Dispose()
        Return sValue
    End Function
End Module
