Imports System.IO

Public Class ListingTests
    ''' <summary>
    ''' Each test builds its own form and reads the ListView rows through reflection, because
    ''' lvDirect is not public.
    ''' </summary>
    Private ReadOnly form As New frmCanRec
    Private ReadOnly rows As ListView.ListViewItemCollection = PrivateControl(form, "lvDirect").Items
    Private ReadOnly folder As String = NewFolder()

    Public Sub New()
        ' Of these four files, small.dat is below 1024 bytes and other.txt is not a .dat file.
        ' Neither of them is expected in the listing.
        File.WriteAllBytes(Path.Combine(folder, "a.dat"), New Byte(1023) {})
        File.WriteAllBytes(Path.Combine(folder, "b.dat"), New Byte(3199) {})
        File.WriteAllBytes(Path.Combine(folder, "small.dat"), New Byte(999) {})
        File.WriteAllBytes(Path.Combine(folder, "other.txt"), New Byte(2047) {})
        form.GetFileInfos(folder)
    End Sub

    <Fact>
    Sub ListsDatFilesOfOneKilobyteOrMore()
        Dim listed = rows.Cast(Of ListViewItem)().OrderBy(Function(r) r.Text).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(4).Select(Function(s) s.Text)))
        ' The size is shown in whole kilobytes, 3200 / 1024 truncated to 3. The fourth column is
        ' the record count, 3200 / 16 = 200.
        Assert.Equal({"a.dat|1KB|" & Path.Combine(folder, "a.dat") & "|64", "b.dat|3KB|" & Path.Combine(folder, "b.dat") & "|200"}, listed)
    End Sub

    <Fact>
    Sub SelectAllThenNone()
        ' The click handlers are private, so they are invoked by reflection.
        CallPrivate(form, "btnChkAll_Click", Nothing, EventArgs.Empty)
        Assert.All(rows.Cast(Of ListViewItem)(), Sub(r) Assert.True(r.Checked))
        CallPrivate(form, "btnChkNo_Click", Nothing, EventArgs.Empty)
        Assert.All(rows.Cast(Of ListViewItem)(), Sub(r) Assert.False(r.Checked))
    End Sub
End Class
