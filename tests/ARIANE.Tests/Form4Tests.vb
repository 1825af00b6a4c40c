' Each job of Form4 run as a user runs it, on the sample listing.xlsx beside the program.
Public Class Form4Tests
    Implements IDisposable

    ' The program's own start, My.Application, up to the form that it opens.
    Private Class Start
        Inherits ARIANE.My.MyApplication

        ''' <summary>
        ''' Calling OnCreateMainForm builds the main form the way the program's own start does, but
        ''' without running the application, so MainForm holds the Form4 that a user would see.
        ''' </summary>
        Public Function OpenedForm() As ARIANE.Form4
            OnCreateMainForm()
            Return CType(MainForm, ARIANE.Form4)
        End Function
    End Class

    ''' <summary>
    ''' xUnit makes a new instance of this class for each test, so each test gets a fresh form,
    ''' which Dispose then closes.
    ''' </summary>
    Private ReadOnly form As ARIANE.Form4 = New Start().OpenedForm()

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    ''' <summary>
    ''' The lookup searches only the form's direct controls, and the cast throws if the named
    ''' control is not a ComboBox.
    ''' </summary>
    Private Function Box(name As String) As ComboBox
        Return CType(form.Controls(name), ComboBox)
    End Function

    ''' <summary>
    ''' Setting SelectedItem raises the box's selection events, so the form reacts as it would to a
    ''' user's pick.
    ''' </summary>
    Private Sub Choose(name As String, item As String)
        Box(name).SelectedItem = item
    End Sub

    <Fact>
    Public Sub StartOpensForm4ListingTheZonesBesideTheProgramAndClosingFreesIt()
        form.Show()
        Dim exeFolder = Path.GetDirectoryName(GetType(ARIANE.Form4).Assembly.Location)
        Assert.Equal(exeFolder & "\listing.xlsx", form.Controls("TextBox2").Text)
        Assert.Equal({"EST", "NORD", "SUD"}, Box("ComboBox2").Items.Cast(Of String)())
        Dim bar = CType(form.Controls("ProgressBar2"), ProgressBar)
        Assert.Equal(bar.Maximum, bar.Value)
        form.Close()
        ' FileShare.None makes this open throw while any stream still holds the file, so the test
        ' passes only if closing the form released the workbook.
        File.Open(exeFolder & "/listing.xlsx", FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
    End Sub

    <Fact>
    Public Sub ChoosingAZoneListsItsSitesOnceAndEmptiesTheEquipment()
        form.Show()
        Choose("ComboBox2", "SUD")
        Choose("ComboBox3", "NICE")
        Choose("ComboBox4", "G02 * Groupe froid")
        ' Switching from SUD to NORD checks that the site list is replaced rather than added to,
        ' and that the earlier equipment pick is cleared.
        Choose("ComboBox2", "NORD")
        Assert.Equal({"ARRAS", "LILLE"}, Box("ComboBox3").Items.Cast(Of String)())
        Assert.Empty(Box("ComboBox4").Items)
        Assert.Equal("", Box("ComboBox4").Text)
    End Sub

    <Fact>
    Public Sub ChoosingASiteListsItsEquipmentOnly()
        form.Show()
        Choose("ComboBox2", "NORD")
        Choose("ComboBox3", "LILLE")
        Assert.Equal({"A07 * Armoire electrique", "P12 * Pompe de relevage", "V03 * Vanne d'arrivee"},
                     Box("ComboBox4").Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub ChoosingAnEquipmentShowsItsCode()
        form.Show()
        Choose("ComboBox2", "NORD")
        Choose("ComboBox3", "LILLE")
        Choose("ComboBox4", "P12 * Pompe de relevage")
        Assert.Equal("P12", form.Controls("TextBox3").Text)
        ' An index of -1 clears the selection, and the code box must then be emptied too.
        Box("ComboBox4").SelectedIndex = -1
        Assert.Equal("", form.Controls("TextBox3").Text)
    End Sub

    <Theory>
    <InlineData("a,a,b", "a,b")>
    <InlineData("a,b,a,c,b", "a,b,c")>
    <InlineData("b,a,b,b", "b,a")>
    Public Sub SupprDoublonKeepsTheFirstOfEachItem(items As String, kept As String)
        Dim combo As New ComboBox
        combo.Items.AddRange(items.Split(","c))
        ' "b,a,b,b" gives "b,a": items stay in the order they first appear, not sorted.
        form.SupprDoublon(combo)
        Assert.Equal(kept.Split(","c), combo.Items.Cast(Of String)())
    End Sub
End Class
