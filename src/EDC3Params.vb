''' <summary>
''' Edits three sections of settings held in Form1.EDCInfo through a working copy, so the changes
''' reach Form1 only when Update is pressed. The constructor copies Form1's values into tmpEDC, and
''' the section combo box picks which copy the text boxes show. currentParam tracks the section on
''' screen, so each switch first writes the boxes back to that copy and then loads the new one.
''' Update commits all three copies and flags them changed, while Cancel only closes.
''' </summary>
Public Class EDC3Params

    Dim tmpEDC(3) As EDCClass   'array of local copies of defaults
    Dim currentParam As Integer = -1  'section currently being updated

    'initialize parameter form
    Public Sub New()
        InitializeComponent()
        ' The entries must exist before BuildParamList, which sets their properties rather than
        ' creating them.
        tmpEDC(0) = New EDCClass("", "", 0, False, False, "", "", 0, Date.Now)
        tmpEDC(1) = New EDCClass("", "", 0, False, False, "", "", 0, Date.Now)
        tmpEDC(2) = New EDCClass("", "", 0, False, False, "", "", 0, Date.Now)

        BuildParamList()
        ' Setting the index can raise SelectedIndexChanged, but because currentParam is still -1,
        ' SaveParams writes nothing over the copied values.
        cbSection.SelectedIndex = 0
        LoadParams()  'show current settings
        Show()
    End Sub

    'show the current parameters
    Public Sub LoadParams()
        Dim i As Integer = cbSection.SelectedIndex
        tbWebRef.Text = tmpEDC(i).WebRef
        tbUpdMin.Text = tmpEDC(i).UpdMin.ToString
        cbOnceDaily.Checked = tmpEDC(i).OnceDaily
        cbAddFname.Checked = tmpEDC(i).AddFname
        tbFileName.Text = tmpEDC(i).FileName
        tbTextFileName.Text = tmpEDC(i).TextFileName
        tbMinSize.Text = tmpEDC(i).MinSize.ToString
        ' Records which section's values are on screen, so SaveParams writes the boxes back to
        ' this section and not to the one selected next.
        currentParam = i
    End Sub

    'copy defaults to local array
    Public Sub BuildParamList()
        For i As Integer = 0 To 2
            tmpEDC(i).WebRef = Form1.EDCInfo(i).WebRef
            tmpEDC(i).UpdMin = Form1.EDCInfo(i).UpdMin
            tmpEDC(i).OnceDaily = Form1.EDCInfo(i).OnceDaily
            tmpEDC(i).AddFname = Form1.EDCInfo(i).AddFname
            tmpEDC(i).FileName = Form1.EDCInfo(i).FileName
            tmpEDC(i).TextFileName = Form1.EDCInfo(i).TextFileName
            tmpEDC(i).MinSize = Form1.EDCInfo(i).MinSize
        Next
    End Sub

    'save and display current selected section
    Private Sub cbSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSection.SelectedIndexChanged
        ' Saving must come first, while currentParam still names the old section. Switching from 0
        ' to 2 stores the boxes into tmpEDC(0) and then shows tmpEDC(2).
        SaveParams()
        LoadParams()
    End Sub

    'copy user input to local array
    Public Sub SaveParams()
        If currentParam >= 0 Then
            Dim i As Integer = currentParam
            tmpEDC(i).WebRef = tbWebRef.Text
            tmpEDC(i).UpdMin = CInt(tbUpdMin.Text)
            tmpEDC(i).OnceDaily = cbOnceDaily.Checked
            tmpEDC(i).AddFname = cbAddFname.Checked
            tmpEDC(i).FileName = tbFileName.Text
            tmpEDC(i).TextFileName = tbTextFileName.Text
            tmpEDC(i).MinSize = CInt(tbMinSize.Text)
        End If
    End Sub

    'cancel changes
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing without copying leaves Form1.EDCInfo as it was, which discards the edits in
        ' tmpEDC.
        Close()
    End Sub

    'update the defaults with entries from the local array
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Captures edits to the section on screen, which no section switch has saved yet.
        SaveParams()
        For i As Integer = 0 To 2
            Form1.EDCInfo(i).WebRef = tmpEDC(i).WebRef
            Form1.EDCInfo(i).UpdMin = tmpEDC(i).UpdMin
            Form1.EDCInfo(i).OnceDaily = tmpEDC(i).OnceDaily
            Form1.EDCInfo(i).AddFname = tmpEDC(i).AddFname
            Form1.EDCInfo(i).FileName = tmpEDC(i).FileName
            Form1.EDCInfo(i).TextFileName = tmpEDC(i).TextFileName
            Form1.EDCInfo(i).MinSize = tmpEDC(i).MinSize
            Form1.EDCInfo(i).Change = True    'force correction in form1
        Next
        Close()
    End Sub

    'validate number entry
    Private Sub tbMinSize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMinSize.LostFocus
        Dim i As Integer
        Try
            i = CInt(tbMinSize.Text)
        Catch ex As Exception
            MessageBox.Show("Invalid entry, must be number.", "Error")
            tbMinSize.Focus()
            Exit Sub
        End Try
        ' Text such as "0" or "-5" parses but is still rejected, because the value must be at
        ' least 1.
        If i < 1 Then
            MessageBox.Show("Invalid entry, must be 1 or greater.", "Error")
            tbMinSize.Focus()
        End If
    End Sub

    'validate number entry
    Private Sub tbUpdMin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbUpdMin.LostFocus
        Dim i As Integer
        Try
            i = CInt(tbUpdMin.Text)
        Catch ex As Exception
            MessageBox.Show("Invalid entry, must be number.", "Error")
            tbUpdMin.Focus()
            Exit Sub
        End Try
        ' Same rule as for MinSize, so "0" is rejected here as well.
        If i < 1 Then
            MessageBox.Show("Invalid entry, must be 1 or greater.", "Error")
            tbUpdMin.Focus()
        End If
    End Sub
End Class
