' Lists active items with their brand and category descriptions, optionally narrowed to one brand
' code and one item code, and prints the list as an HTML page. The filter boxes can be filled by
' typing or through HelpShow, called from a help button or from F2. The Show Report button loads
' the query result into DataGridView1. Print then reads the grid row by row, so it always reflects
' the last result shown, and displays the HTML in a modal ShowHTMLRpt dialog. Access flags are
' parsed from sAccess on load.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.IO.FileStream
Imports System.Text


Public Class ICViewItem
    Dim misErrors As VariantType
    Dim mQuery As String
    Dim mErrMessage As String
    ''' <summary>
    ''' Permission flags are filled from sAccess in Load. Each flag is True only when its character
    ''' position holds "1".
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' Holds the last query result. The grid is bound to its DefaultView, so the grid shows this
    ''' table's rows.
    ''' </summary>
    Dim dtTable As DataTable
    Dim AlowExport As Boolean
    Dim AlowEmail As Boolean

    ''' <summary>
    ''' Turns Enter into Tab for text boxes, combo boxes and date pickers so data entry moves field
    ''' to field. Returning True marks the key as handled, so the control and any AcceptButton never
    ''' see that Enter.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case DirectCast(msg.WParam.ToInt32(), System.Windows.Forms.Keys)
            Case System.Windows.Forms.Keys.Enter
                ' The comparison uses the exact runtime type name. Controls of derived types, such
                ' as a MaskedTextBox, have a different name and keep the default Enter behaviour.
                Dim strFocusName As String = Me.ActiveControl.[GetType]().Name.Trim.ToUpper()

                If strFocusName = "TextBox".ToUpper() Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf strFocusName = "ComboBox".ToUpper() Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf strFocusName = "DateTimePicker".ToUpper() Then
                    SendKeys.Send("{tab}")
                    Return True
                End If

                Return MyBase.ProcessCmdKey(msg, keyData)
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function
    Private Sub ICViewItem_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = sMenudesc
        ' sAccess is read by position: 1 add, 2 edit, 3 delete, 4 print, 6 export, 7 email.
        ' Position 5 is not read here. Mid returns an empty string past the end of a short string,
        ' which leaves that flag False.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"
        AlowExport = Mid(sAccess, 6, 1) = "1"
        AlowEmail = Mid(sAccess, 7, 1) = "1"
        ' Of these flags, only the print flag changes the form, by hiding the Print button.
        cmdPrnt.Visible = AlowPrnt
    End Sub

    Private Sub h_itemcdfm_Click(sender As Object, e As EventArgs) Handles h_itemcdfm.Click
        ' The box is replaced with whatever HelpShow returns. Focus goes back to it so Enter can
        ' continue the tab order.
        itemcdfm.Text = HelpShow("itemcode", Me.Name, itemcdfm.Text, "itemcode", sBranCode, "")
        itemcdfm.Focus()
    End Sub

    Private Sub itemcdfm_KeyDown(sender As Object, e As KeyEventArgs) Handles itemcdfm.KeyDown
        ' F2 gives the same lookup as the help button, without the mouse.
        If e.KeyCode = Keys.F2 Then
            itemcdfm.Text = HelpShow("itemcode", Me.Name, itemcdfm.Text, "itemcode", sBranCode, "")
            itemcdfm.Focus()
        End If
    End Sub

    Private Sub h_brandcdfm_Click(sender As Object, e As EventArgs) Handles h_brandcdfm.Click
        brandcdfm.Text = HelpShow("BRANDCODE", Me.Name, brandcdfm.Text, "brandcode", sBranCode, "")
        brandcdfm.Focus()
    End Sub

    Private Sub brandcdfm_KeyDown(sender As Object, e As KeyEventArgs) Handles brandcdfm.KeyDown
        If e.KeyCode = Keys.F2 Then
            brandcdfm.Text = HelpShow("BRANDCODE", Me.Name, brandcdfm.Text, "brandcode", sBranCode, "")
            brandcdfm.Focus()
        End If
    End Sub

   
    ''' <summary>
    ''' Builds and runs the listing query, then binds and formats the grid. Print depends on the
    ''' grid contents this leaves behind.
    ''' </summary>
    Private Sub cmdShowReport_Click(sender As Object, e As EventArgs) Handles cmdShowReport.Click
        misErrors = Nothing
        If misErrors > 0 Then
            Exit Sub
        End If

        mQuery = "select f.CateDesc,e.BrandDesc,a.ItemCode,a.ItemDesc,a.PkngUnit "
        mQuery = mQuery & "from icitems a "
        mQuery = mQuery & "left join icitembrands e on e.brandcode=a.brandcode "
        mQuery = mQuery & "left join icitemcate f on f.catecode=a.catecode "
        ' A NULL or non-positive iscancel counts as active, so items never flagged still appear.
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
        If Len(Trim(brandcdfm.Text)) <> 0 Then
            ' BETWEEN with the same value at both ends acts as an exact match. EscapeString keeps
            ' quotes in the typed code from closing the SQL literal. Here the brand text is
            ' checked trimmed but inserted untrimmed, while the item code below is trimmed in both
            ' places.
            mQuery = mQuery & "and (a.brandcode between '" & MySqlHelper.EscapeString(brandcdfm.Text) & "' and '" & MySqlHelper.EscapeString(brandcdfm.Text) & "') "
        End If
        If Len(Trim(itemcdfm.Text)) > 0 Then
            mQuery = mQuery & "and (a.itemcode between '" & MySqlHelper.EscapeString(Trim(itemcdfm.Text)) & "' and '" & MySqlHelper.EscapeString(Trim(itemcdfm.Text)) & "') "
        End If

        ' The sort is by category description, then brand description, then item code. This keeps
        ' equal category and brand pairs next to each other, which the heading logic in
        ' ConvertToHtmlFile relies on to print each group heading once.
        mQuery = mQuery & "order by 1,2,3 "
       
        dtTable = getdataseq(dsnCompType, dsnCompStr, mQuery)
        ' On an empty result the grid is not rebound, so it keeps whatever it showed before.
        If dtTable.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
        Else
            DataGridView1.DataSource = dtTable.DefaultView
            With DataGridView1
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeColumns = True
                .ColumnHeadersVisible = True
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .MultiSelect = True
            End With
            With DataGridView1
                ' Widths are looked up by column name, so these names must match columns present
                ' in the bound view.
                .Columns("rowid").Width = 50
                .Columns("itemcode").Width = 80
                .Columns("itemdesc").Width = 200
                .Columns("pkngunit").Width = 75
                .Columns("branddesc").Width = 100
                .Columns("catedesc").Width = 100
            End With
            ' Print is enabled only when the bound result has rows.
            If DataGridView1.RowCount > 0 Then
                cmdPrnt.Enabled = True
            Else
                cmdPrnt.Enabled = False
            End If
        End If
    End Sub

    Private Sub cmdPrvw_Click(sender As Object, e As EventArgs)
        RefrPrnt(1)
    End Sub

    Private Sub cmdPrnt_Click(sender As Object, e As EventArgs) Handles cmdPrnt.Click
        RefrPrnt(2)
    End Sub

    ''' <summary>
    ''' Both destination codes, 1 and 2, produce the same HTML preview. Any other value does
    ''' nothing.
    ''' </summary>
    Private Sub RefrPrnt(ByVal destout As Integer)
        Dim msResponse As String
        misErrors = Nothing
        If misErrors > 0 Then
            Exit Sub
        End If

        ' Reads the grid's current rows, not a fresh query. Printing before Show Report finds no
        ' rows and only shows the message.
        If DataGridView1.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
        Else
            If destout = 1 Or destout = 2 Then
                Me.Cursor = Cursors.Default
                msResponse = ConvertToHtmlFile()
                Me.Cursor = Cursors.Default
                ' The dialog is shown modally and disposed right after it closes, so each print
                ' builds a new viewer.
                Dim rptshow As New ShowHTMLRpt
                With rptshow
                    .WebBrowser1.DocumentText = msResponse
                    .ShowDialog()
                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub ICViewItem_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ExitToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

    End Sub

    ''' <summary>
    ''' Returns a complete HTML document as a string, built from the rows in DataGridView1 in their
    ''' displayed order. It opens with a centred title and a four-column table of serial number,
    ''' code, description and unit. Category and brand appear only in heading rows placed before
    ''' each group.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim HtmlString As New StringBuilder

        HtmlString.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        ' ''start head tag
        HtmlString.Append("<head>")
        ' ''define page title
        HtmlString.Append("<title>")
        HtmlString.Append("</title>")
        ' ''define css properties
        HtmlString.Append("<style>")
        ' ''define paragraph properties
        HtmlString.Append("p.ex1 {")
        ' ''adding padding to bottom of p tag.
        HtmlString.Append("padding-bottom: 25px;")
        HtmlString.Append("}")
        HtmlString.Append("</style>")
        ' ''end head tag
        HtmlString.Append("</head>")
        ' ''start body tag
        HtmlString.Append("<body>")
        HtmlString.Append("<br />")
        ' The company name comes from scompnameprint. It and the item data below are HTML-encoded
        ' into the page.
        HtmlString.Append("<center><h1>" & Net.WebUtility.HtmlEncode(scompnameprint) & "</center></h1>")
        HtmlString.Append("<center><h3>Chart of Items</center></h3>")
        HtmlString.Append("<br />")


        '' table header
        ''append paragraph tag to html stringbuilder
        HtmlString.Append("<p class='ex1'>")
        ''adding table tag to html stringbuilder
        HtmlString.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        ''adding style to table
        HtmlString.Append("style='border: solid 1px blue; font-size: x-small;'>")

        ' The header has four columns. Category and brand are not columns; they appear in the
        ' heading rows written inside the loop.
        HtmlString.Append("<tr align='center' valign='top'>")

        ''adding table cell
        HtmlString.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        HtmlString.Append("S.NO.")
        HtmlString.Append("</td>")

        ''adding table cell
        HtmlString.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        HtmlString.Append("ITEM_CODE")
        HtmlString.Append("</td>")


        ''adding table cell
        HtmlString.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        HtmlString.Append("ITEM_DESCRIPTION")
        HtmlString.Append("</td>")

        ''adding table cell
        HtmlString.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
        HtmlString.Append("UNIT")
        HtmlString.Append("</td>")

        '' '' adding table row.
        HtmlString.Append("</tr>")
        ' msItemCate and msBrand hold the previous row's category and brand. newHeading is set to
        ' 1 when either differs for the current row.
        Dim msItemCate As String
        Dim msBrand As String
        Dim newHeading As Integer

        msItemCate = ""
        msBrand = ""
        ' Each row is first compared with the previous values, and only then are those values
        ' updated. Example: rows (Tools, Acme), (Tools, Acme), (Tools, Best). Row 0 differs from
        ' the empty starting values and gets a heading. Row 1 matches and gets none. Row 2 has a
        ' new brand and gets a "Tools / Best" heading.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            newHeading = 0
            ' itemcate verify
            If IsDBNull(DataGridView1.Rows(i).Cells("catedesc").Value) Then
                ' A NULL category resets the remembered value without flagging a change. A heading
                ' then appears only if the brand also changed, and it shows an empty category.
                msItemCate = ""
            Else
                If msItemCate <> Trim(DataGridView1.Rows(i).Cells("catedesc").Value) Then
                    newHeading = 1
                End If
            End If

            ' branddesc verify
            If IsDBNull(DataGridView1.Rows(i).Cells("branddesc").Value) Then
                msBrand = ""
            Else
                If msBrand <> Trim(DataGridView1.Rows(i).Cells("branddesc").Value) Then
                    newHeading = 1
                End If
            End If

            ' catedesc verify
            If IsDBNull(DataGridView1.Rows(i).Cells("catedesc").Value) Then
                ' The values are stored after the comparisons, so the next row is compared against
                ' this one.
                msItemCate = ""
            Else
                msItemCate = Trim(DataGridView1.Rows(i).Cells("catedesc").Value)
            End If

            ' branddesc verify
            If IsDBNull(DataGridView1.Rows(i).Cells("branddesc").Value) Then
                msBrand = ""
            Else
                msBrand = Trim(DataGridView1.Rows(i).Cells("branddesc").Value)
            End If

            ''define new table row
            ''check if $newHeading then add multiplerows
            If newHeading >= 1 Then
                HtmlString.Append("<tr align='left' valign='top'>")
                ''define table cell
                HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                HtmlString.Append("&nbsp")
                HtmlString.Append("</td>")
                HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                HtmlString.Append("&nbsp")
                HtmlString.Append("</td>")
                HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                HtmlString.Append("&nbsp")
                HtmlString.Append("</td>")
                HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                HtmlString.Append("&nbsp")
                HtmlString.Append("</td>")

                ''end table row
                HtmlString.Append("</tr>")

                HtmlString.Append("<tr align='left' valign='top'>")
                ''define table cell
                HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                HtmlString.Append("&nbsp")
                HtmlString.Append("</td>")
                HtmlString.Append("<td align='left' valign='top' style='border: solid 2px blue;'>")
                HtmlString.Append("<span style='font-size:18px;'>Category : " & Net.WebUtility.HtmlEncode(msItemCate) & "</span>")
                HtmlString.Append("</td>")
                HtmlString.Append("<td align='left' valign='top' style='border: solid 2px blue;'>")
                HtmlString.Append("<span style='font-size:18px;'>Sub Category : " & Net.WebUtility.HtmlEncode(msBrand) & "</span>")
                HtmlString.Append("</td>")
                HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                HtmlString.Append("&nbsp")
                HtmlString.Append("</td>")

                ''end table row
                HtmlString.Append("</tr>")
            End If

            ''define new table row
            HtmlString.Append("<tr align='left' valign='top'>")
            ''define table cell
            HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
            ' The serial cell takes the grid's rowid column value as it is, without HTML encoding.
            HtmlString.Append(DataGridView1.Rows(i).Cells("rowid").Value)
            HtmlString.Append("</td>")
            HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
            ' NULL or blank values are written as a non-breaking space so no cell is empty. Real
            ' values are HTML-encoded so characters such as < or & display as text.
            If IsDBNull(DataGridView1.Rows(i).Cells("itemcode").Value) Then
                HtmlString.Append("&nbsp")
            Else
                If Len(Trim(DataGridView1.Rows(i).Cells("itemcode").Value)) <= 0 Then
                    HtmlString.Append("&nbsp")
                Else
                    HtmlString.Append(Net.WebUtility.HtmlEncode(DataGridView1.Rows(i).Cells("itemcode").Value))
                End If
            End If
            HtmlString.Append("</td>")
            HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
            If IsDBNull(DataGridView1.Rows(i).Cells("itemdesc").Value) Then
                HtmlString.Append("&nbsp")
            Else
                If Len(Trim(DataGridView1.Rows(i).Cells("itemdesc").Value)) <= 0 Then
                    HtmlString.Append("&nbsp")
                Else
                    HtmlString.Append(Net.WebUtility.HtmlEncode(DataGridView1.Rows(i).Cells("itemdesc").Value))
                End If
            End If
            HtmlString.Append("</td>")
            HtmlString.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
            If IsDBNull(DataGridView1.Rows(i).Cells("pkngunit").Value) Then
                HtmlString.Append("&nbsp")
            Else
                If Len(Trim(DataGridView1.Rows(i).Cells("pkngunit").Value)) <= 0 Then
                    HtmlString.Append("&nbsp")
                Else
                    HtmlString.Append(Net.WebUtility.HtmlEncode(DataGridView1.Rows(i).Cells("pkngunit").Value))
                End If
            End If
            HtmlString.Append("</td>")
            ''end table row
            HtmlString.Append("</tr>")
        Next

        ''close html table
        HtmlString.Append("</table>")
        ''close paragraph
        HtmlString.Append("</p>")
        ''close body tag
        HtmlString.Append("</body>")
        ''close html tag
        HtmlString.Append("</html>")

        ' The caller puts this string straight into the viewer's WebBrowser, so nothing is written
        ' to disk.
        Return HtmlString.ToString()
    End Function

End Class
