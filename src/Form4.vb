' Fills three linked drop-downs from listing.xlsx, found beside the executable and opened once
' through Excel automation. Picking a zone fills the site list from the SITE sheet, picking a site
' fills the equipment list from the EQUIPEMENT sheet, and picking an equipment puts its code in
' TextBox3. Every scan starts at row 2 to skip a header and moves ProgressBar2 one step per row.
' All handlers share the workbook opened on load, so Form4_Load must run before any selection.
Imports Microsoft.Office.Interop
Public Class Form4
    Private row As Integer
    Private modif As Boolean
    Dim chemin As String
    Dim rowindex As String
    Dim ligne As Integer

    Dim xlApp As New Excel.Application ' the Excel application object.
    Dim xlBook As Excel.Workbook       ' the Excel workbook object.
    Dim xlWorkSheet As Excel.Worksheet ' the Excel worksheet object.
    Dim range As Excel.Range
    ''' <summary>
    ''' Holds the sheet last scanned; it is untyped, so calls such as f.Range are bound at run time.
    ''' </summary>
    Dim f
    Dim n As Long
    Dim ctrlObjet
    Dim xlup
    Dim xlCellTypeConstants
    Dim xlLastCell As Excel.Range         'dernière cellule remplie
    Dim lngCnt As Long                  'compteur ligne
    Dim lngRowCount As Long             ' nombre d'enregistrement avec la dernière cellule remplie
    Dim numofrows As Long               'dernière ligne utilisée dans excel
    Dim LastRow
    Dim MonDico As New SortedList
    Public Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chemin = My.Application.Info.DirectoryPath + "\listing.xlsx"
        TextBox2.Text = chemin
        xlApp.ScreenUpdating = False
        xlApp.DisplayAlerts = False
        xlBook = xlApp.Workbooks.Open(chemin)

        f = xlBook.Sheets("ZONE")
        ' Only the UsedRange row count sets the loop end and the bar maximum.
        range = f.UsedRange
        ProgressBar2.Maximum = range.Rows.Count
        For lngCnt = 2 To range.Rows.Count

            If f.Range("A" & lngCnt).Text <> "" Then
                ComboBox2.Items.Add(f.Range("A" & lngCnt).Text)
            End If
            ' lngCnt ends at Rows.Count, so the bar ends full.
            ProgressBar2.Value = lngCnt
        Next
    End Sub

    Public Sub Form4_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Close(False) discards any changes, and Quit ends the Excel instance this form created.
        xlBook.Close(False)
        xlApp.Quit()
    End Sub

    Public Sub ComboBox2_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedValueChanged
        Me.UseWaitCursor = True
        ' A new zone makes the earlier site and equipment choices invalid, so both lists and texts
        ' are reset.
        ComboBox3.Items.Clear()
        ComboBox3.Text = ""
        ComboBox4.Items.Clear()
        ComboBox4.Text = ""
        f = xlBook.Sheets("SITE")
        range = f.UsedRange
        ProgressBar2.Maximum = range.Rows.Count
        For lngCnt = 2 To range.Rows.Count
            ' The match uses the cell's displayed text, so it depends on how column A is
            ' formatted.
            If f.Range("A" & lngCnt).Text = ComboBox2.Text Then
                ComboBox3.Items.Add(f.Range("B" & lngCnt).Text)
            End If
            ProgressBar2.Value = lngCnt
        Next
        ' The same site can appear on several SITE rows of one zone.
        SupprDoublon(ComboBox3)
        Me.UseWaitCursor = False
    End Sub
    Public Sub ComboBox3_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedValueChanged
        Me.UseWaitCursor = True
        ComboBox4.Items.Clear()
        ComboBox4.Text = ""

        f = xlBook.Sheets("EQUIPEMENT")
        range = f.UsedRange
        ProgressBar2.Maximum = range.Rows.Count
        For lngCnt = 2 To range.Rows.Count
            If f.Range("B" & lngCnt).Text = ComboBox3.Text Then
                ' Each entry joins columns C and V with " * ", and the ComboBox4 handler splits on
                ' that marker.
                ComboBox4.Items.Add(f.Range("C" & lngCnt).Text & " * " & f.Range("V" & lngCnt).Text)
            End If
            ProgressBar2.Value = lngCnt
        Next
        Me.UseWaitCursor = False
    End Sub

    Public Sub ComboBox4_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedValueChanged
        Me.UseWaitCursor = True

        Dim str As String

        str = ComboBox4.Text
        Dim newval As String()
        ' "EQ12 * Pump" splits into "EQ12 " and " Pump", and TextBox3 gets "EQ12". Text without
        ' "*" is kept whole.
        newval = str.Split("*"c)
        TextBox3.Text = newval(0).Trim()

        Me.UseWaitCursor = False
    End Sub
    Public Sub SupprDoublon(ctrl As ComboBox)
        Dim a, b As Integer
        ' recherche des doublons
        For a = (ctrl.Items.Count - 1) To 0 Step -1
            ' on parcourt la liste à l'envers pour ne pas perturber la boucle
            ' on suprimme l'élément si on trouve un double
            For b = (ctrl.Items.Count - 1) To (a + 1) Step -1
                ' For each item a, this scans later items from the end and removes only the first
                ' copy it finds, then moves on to the next a.
                If (ctrl.Items.Item(a) = ctrl.Items.Item(b)) Then
                    ctrl.Items.RemoveAt(b)
                    ' on sort du "For" inférieur pour passer au "a" suivant
                    Exit For
                End If
            Next b
        Next a
    End Sub
End Class
