Imports System.Globalization

''' <summary>
''' Converts an NIED K-NET/KiK-net strong-motion ASCII file (a header of "name value" lines, then
''' the samples as counts) into a CSV of time (s) and acceleration (gal) beside it: each count is
''' multiplied by the header's scale factor ("7845(gal)/8223790") and the record's mean is removed.
''' </summary>
Public Class FNIEDConversion

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "NIED ASCII files (*.EW;*.NS;*.UD;*.EW1;*.NS1;*.UD1;*.EW2;*.NS2;*.UD2)|*.EW;*.NS;*.UD;*.EW1;*.NS1;*.UD1;*.EW2;*.NS2;*.UD2|All files (*.*)|*.*"
            dlg.CheckFileExists = True
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then txtInFile.Text = dlg.FileName
        End Using
    End Sub

    Private Sub cmdConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConvert.Click
        Dim strOut As String

        lstMessages.Items.Clear()
        If txtInFile.Text.Trim = "" OrElse Not IO.File.Exists(txtInFile.Text.Trim) Then
            lstMessages.Items.Add("Please select a K-NET/KiK-net ASCII file first.")
            Exit Sub
        End If
        Try
            ' Keeps the component extension in the output name, so "quake.EW" becomes
            ' "quake.EW.csv" and the EW, NS and UD files of one record do not overwrite each
            ' other.
            strOut = IO.Path.ChangeExtension(txtInFile.Text.Trim, IO.Path.GetExtension(txtInFile.Text.Trim).TrimStart("."c) & ".csv")
            ' Any exception from ConvertFile, such as a malformed header or sample, is caught
            ' below and shown in the list instead of being raised.
            lstMessages.Items.Add(ConvertFile(txtInFile.Text.Trim, strOut).ToString & " samples written to " & strOut)
        Catch ex As Exception
            lstMessages.Items.Add("The conversion failed: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of samples written. Header lines are copied into the CSV as comments.
    ''' </summary>
    Private Function ConvertFile(ByVal InFile As String, ByVal OutFile As String) As Integer
        Dim dblRate As Double = 0
        Dim dblScale As Double = 0
        Dim counts As New List(Of Double)
        Dim header As New List(Of String)
        Dim inv As CultureInfo = CultureInfo.InvariantCulture

        For Each strLine As String In IO.File.ReadAllLines(InFile)
            If strLine.Trim = "" Then Continue For
            ' A line whose first non-blank character is a letter counts as header; any other
            ' non-blank line is read as samples.
            If Char.IsLetter(strLine.TrimStart()(0)) Then
                header.Add(strLine.Trim)
                If strLine.StartsWith("Sampling Freq") Then
                    ' The value is taken from column 18 onward, so a shorter line throws. Val
                    ' reads only the leading number, so "100Hz" gives 100.
                    dblRate = Val(strLine.Substring(18).Trim)
                ElseIf strLine.StartsWith("Scale Factor") Then
                    ' "7845(gal)/8223790" splits into "7845(gal)" and "8223790"; Val gives 7845
                    ' and 8223790, so the scale is about 0.000954 gal per count. A value without
                    ' "/" throws.
                    Dim parts() As String = strLine.Substring(18).Trim.Split("/"c)
                    dblScale = Val(parts(0)) / Val(parts(1))
                End If
            Else
                For Each strValue As String In strLine.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    ' Tokens are parsed with the invariant culture; a non-numeric token throws
                    ' FormatException.
                    counts.Add(Double.Parse(strValue, inv))
                Next
            End If
        Next
        If dblRate <= 0 OrElse dblScale = 0 Then Throw New IO.InvalidDataException("no sampling frequency or scale factor in the header")

        ' The mean of the counts times the scale equals the mean of the scaled values; with no
        ' samples it is 0 and only the header lines are written.
        Dim dblMean As Double = If(counts.Count > 0, counts.Average() * dblScale, 0)
        Using sw As New IO.StreamWriter(OutFile, False)
            For Each strHeader As String In header
                sw.WriteLine("# " & strHeader)
            Next
            sw.WriteLine("Time(s),Acceleration(gal)")
            For i As Integer = 0 To counts.Count - 1
                ' At 100 Hz, sample 250 is written at 2.500 s, with its scaled value less the
                ' mean.
                sw.WriteLine((i / dblRate).ToString("0.000", inv) & "," & (counts(i) * dblScale - dblMean).ToString("0.000000", inv))
            Next
        End Using
        Return counts.Count
    End Function

End Class
