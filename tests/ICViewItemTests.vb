Imports System.Reflection
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs ICViewItem against the database that App.config names. The tests own the rows whose codes
' start with ZT: they delete and insert only those.
Public Class ICViewItemTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance per test, so every test starts from freshly seeded ZT rows and
    ''' its own shown screen, which Dispose frees.
    ''' </summary>
    Private ReadOnly frm As ICViewItem

    Public Sub New()
        ' This must come first: Exec connects through dsnCompStr, and it also restores the sAccess
        ' and scompnameprint values that earlier tests changed.
        ReadSettings()
        Exec("delete from icitems where itemcode like @p0", "ZT%")
        Exec("delete from icitembrands where brandcode like @p0", "ZT%")
        Exec("delete from icitemcate where catecode like @p0", "ZT%")
        Exec("insert into icitemcate values (@p0,@p1),(@p2,@p3)", "ZTC1", "ZT Alpha", "ZTC2", "ZT Beta")
        Exec("insert into icitembrands values (@p0,@p1),(@p2,@p3)", "ZTB1", "ZT Acme", "ZTB2", "ZT Zen")
        ' Each entry is code, category, brand and cancel flag; under the iscancel null-or-<=0 rule
        ' only ZTI2 is cancelled, and -1 stays active.
        For Each item In {({"ZTI3", "ZTC1", "ZTB1", Nothing}), ({"ZTI1", "ZTC2", "ZTB1", 0}), ({"ZTI2", "ZTC1", "ZTB1", 1}),
                          ({"ZTI4", "ZTC1", "ZTB2", -1}), ({"ZTI5", "ZTC1", "ZTB1", Nothing})}
            ' Values go in by column position, with brand before category, so item(2) is passed
            ' ahead of item(1).
            Exec("insert into icitems values (@p0,@p1,'PCS',@p2,@p3,@p4)", item(0), "Item " & item(0), item(2), item(1), item(3))
        Next
        frm = New ICViewItem
        ' Showing runs Load and makes Visible report real state; on a hidden form cmdPrnt.Visible
        ' reads False whatever the access flag.
        frm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub

    Private Shared Sub Exec(sql As String, ParamArray values() As Object)
        Using con As New MySqlConnection(dsnCompStr)
            con.Open()
            Dim cmd As New MySqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Runs act, which opens a modal window; handle gets that window and must close it.
    Private Shared Function OnModal(act As Action, handle As Action(Of Form)) As Form
        ' It is set only from the Tick handler, and stays Nothing when act returns without any
        ' modal form appearing.
        Dim shown As Form = Nothing
        ' ShowDialog inside act blocks this method but pumps messages, so this Windows Forms timer
        ' still ticks on the UI thread every 100 ms.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If f.Modal AndAlso f.Visible Then
                                         tmr.Stop()
                                         shown = f
                                         handle(f)
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        act()
        tmr.Dispose()
        Return shown
    End Function

    Private Shared Function CallHidden(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Private Shared Function PressKey(target As Form, key As Keys) As Boolean
        ' HelpList's override reads only keyData; the message is built just to fill the parameter.
        Return CallHidden(target, "ProcessCmdKey", Message.Create(target.Handle, &H100, New IntPtr(key), IntPtr.Zero), key)
    End Function

    Private Function Codes() As String()
        ' Pairing rowid with itemcode lets asserts check both the order and that numbering
        ' restarts at 1 for each fresh query.
        Return frm.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("rowid").Value & ":" & r.Cells("itemcode").Value)).ToArray()
    End Function

    <Fact>
    Public Sub StartTitlesScreenAndShowsPrintByFourthAccessFlag()
        Assert.Equal(ConfigurationManager.AppSettings("sMenudesc"), frm.Text)
        Assert.Equal(Mid(sAccess, 4, 1) = "1", frm.cmdPrnt.Visible)
        ' With 1110111 the fourth character is 0, so a screen created after this must hide print.
        sAccess = "1110111"
        Using denied As New ICViewItem
            denied.Show()
            Assert.False(denied.cmdPrnt.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ShowListsActiveItemsByBrandAndTrimmedItemCode()
        frm.brandcdfm.Text = "ZTB1"
        frm.cmdShowReport.PerformClick()
        ' ZTI4 is under ZTB2 and ZTI2 is cancelled; the rest are ordered by category, Alpha before
        ' Beta, then by item code.
        Assert.Equal({"1:ZTI3", "2:ZTI5", "3:ZTI1"}, Codes())
        Assert.Equal("ZT Alpha", frm.DataGridView1.Rows(0).Cells("catedesc").Value)

        frm.brandcdfm.Text = ""
        ' Surrounding spaces are trimmed, and a blank brand applies no brand filter.
        frm.itemcdfm.Text = "  ZTI4 "
        frm.cmdShowReport.PerformClick()
        Assert.Equal({"1:ZTI4"}, Codes())

        ' A cancelled item is not found; the grid keeps the last list.
        frm.itemcdfm.Text = "ZTI2"
        ' OnModal returns the window shown for the not-found case; closing it lets PerformClick
        ' return.
        Dim box = OnModal(Sub() frm.cmdShowReport.PerformClick(), Sub(f) f.Close())
        Assert.NotNull(box)
        Assert.Equal({"1:ZTI4"}, Codes())
    End Sub

    <Fact>
    Public Sub PrintShowsReportGroupedByCategoryAndBrand()
        Exec("update icitems set itemdesc=@p0 where itemcode=@p1", "Bolt <M8> & nut", "ZTI5")
        scompnameprint = "Smith & <Sons>"
        Assert.IsNotType(Of ShowHTMLRpt)(OnModal(Sub() frm.cmdPrnt.PerformClick(), Sub(f) f.Close()))

        frm.cmdShowReport.PerformClick()
        Assert.IsType(Of ShowHTMLRpt)(OnModal(Sub() frm.cmdPrnt.PerformClick(), Sub(f) f.Close()))

        Dim html As String = CallHidden(frm, "ConvertToHtmlFile")
        Assert.Contains("<h1>Smith &amp; &lt;Sons&gt;</center>", html)
        Assert.Contains(">Bolt &lt;M8&gt; &amp; nut<", html)
        ' This matches group headings and item cells in document order; group 3 holds an item
        ' code, otherwise the heading becomes category/subcategory.
        Dim order = Regex.Matches(html, "Category : (ZT \w+)</span>.*?Sub Category : (ZT \w+)</span>|>(ZTI\d)<").Cast(Of Match).
            Select(Function(m) If(m.Groups(3).Success, m.Groups(3).Value, m.Groups(1).Value & "/" & m.Groups(2).Value))
        ' The print lists unfiltered active items: ZTI4's -1 flag keeps it in, and it gets its own
        ' Alpha/Zen group between the two Acme groups.
        Assert.Equal({"ZT Alpha/ZT Acme", "ZTI3", "ZTI5", "ZT Alpha/ZT Zen", "ZTI4", "ZT Beta/ZT Acme", "ZTI1"}, order)
    End Sub

    <Fact>
    Public Sub LookupsPutPickedCodeInBoxAndKeepTextWhenClosed()
        Dim listed As String() = Nothing
        OnModal(Sub() frm.h_itemcdfm.PerformClick(),
                Sub(f)
                    Dim grid = DirectCast(f, HelpList).DataGridView1
                    listed = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("itemcode").Value)).ToArray()
                    ' Selecting the description cell still yields ZTI4, since HelpShow reads the
                    ' itemcode cell of the current row.
                    grid.CurrentCell = grid.Rows(Array.IndexOf(listed, "ZTI4")).Cells("itemdesc")
                    PressKey(f, Keys.Enter)
                End Sub)
        Assert.Contains("ZTI5", listed)
        Assert.DoesNotContain("ZTI2", listed)
        Assert.Equal("ZTI4", frm.itemcdfm.Text)

        frm.brandcdfm.Text = "ZTB9"
        ' Escape cancels, and HelpShow then hands back the text already in the box.
        Assert.IsType(Of HelpList)(OnModal(Sub() frm.h_brandcdfm.PerformClick(), Sub(f) PressKey(f, Keys.Escape)))
        Assert.Equal("ZTB9", frm.brandcdfm.Text)
    End Sub

    <Fact>
    Public Sub EnterMovesOnOnlyFromTextBoxComboBoxOrDatePicker()
        frm.ActiveControl = frm.itemcdfm
        Assert.True(PressKey(frm, Keys.Enter))
        frm.ActiveControl = frm.DataGridView1
        Assert.False(PressKey(frm, Keys.Enter))
    End Sub

    <Fact>
    Public Sub CloseAndBothExitItemsCloseTheScreen()
        For i As Integer = 0 To 2
            Dim screen As New ICViewItem
            screen.Show()
            Dim items As ToolStripItem() = {screen.cmdExt, screen.ExitToolStripMenuItem, screen.ExitToolStripMenuItem2}
            items(i).PerformClick()
            ' Closing a modeless shown form disposes it, so every exit item must close the screen.
            Assert.True(screen.IsDisposed)
        Next
    End Sub
End Class
