' Gives the input form's combo boxes a remembered-entry autocomplete: four Hashtables map each
' entered text to the yyyy/MM/dd date it was first added. ABAcReadySub loads them from a Shift_JIS
' tab-separated file, ABAutoCompleteSourceAddSub grows them, aCompleteSetSub turns one into
' suggestions, and ABAcDataSaveSub writes them back.
Imports System.IO

Module MdAutoComplete
    Public Sub ABAutoCompleteSetSub()

        frmABInput.ComboBox1.AutoCompleteMode = AutoCompleteMode.Suggest
        frmABInput.ComboBox3.AutoCompleteMode = AutoCompleteMode.Suggest
        frmABInput.ComboBox4.AutoCompleteMode = AutoCompleteMode.Suggest
        frmABInput.ComboBox5.AutoCompleteMode = AutoCompleteMode.Suggest

        frmABInput.ComboBox1.AutoCompleteSource = AutoCompleteSource.CustomSource
        frmABInput.ComboBox3.AutoCompleteSource = AutoCompleteSource.CustomSource
        frmABInput.ComboBox4.AutoCompleteSource = AutoCompleteSource.CustomSource
        frmABInput.ComboBox5.AutoCompleteSource = AutoCompleteSource.CustomSource

    End Sub
    Public Sub ABAcReadySub()

        ABTekiyoHt.Clear()
        ABTantoHt.Clear()
        ABShopHt.Clear()
        ABDetailHt.Clear()

        If File.Exists(ABInputAcDataFile) = False Then Exit Sub

        Dim fStrArray() As String = File.ReadAllLines(ABInputAcDataFile, System.Text.Encoding.GetEncoding("Shift_Jis"))
        Dim items() As String

        For i As Integer = 0 To fStrArray.GetUpperBound(0)

            items = fStrArray(i).Split(ControlChars.Tab)

            ' Forces exactly three fields, so a line like "1<Tab>text" gets a Nothing value
            ' instead of an index error; blank lines and unknown category numbers match no case
            ' and are skipped.
            ReDim Preserve items(2)

            Select Case items(0)
                Case "1"
                    ABTekiyoHt.Add(items(1), items(2))
                Case "2"
                    ABTantoHt.Add(items(1), items(2))
                Case "3"
                    ABShopHt.Add(items(1), items(2))
                Case "4"
                    ABDetailHt.Add(items(1), items(2))
            End Select

        Next

    End Sub
    Public Sub ABAutoCompleteSourceAddSub(ByRef CeHt As Hashtable, ByRef tBox As Object)

        Dim TekiyoS As String = Trim(tBox.Text)

        If TekiyoS = "" Then Exit Sub
        If CeHt.ContainsKey(TekiyoS) = True Then Exit Sub

        ' The date is set only when a text is first seen, so an entry expires a year after it was
        ' first entered, however often it is reused.
        CeHt.Add(TekiyoS, Today.ToString("yyyy/MM/dd"))

    End Sub
    Public Sub ABAcDataSaveSub()

        ' The StreamWriter creates the file when it does not exist yet.
        Dim sWriter As New StreamWriter(ABInputAcDataFile, False, System.Text.Encoding.GetEncoding("Shift_Jis"))

        ABAcDataSaveEngineSub(ABTekiyoHt, "1", sWriter)
        ABAcDataSaveEngineSub(ABTantoHt, "2", sWriter)
        ABAcDataSaveEngineSub(ABShopHt, "3", sWriter)
        ABAcDataSaveEngineSub(ABDetailHt, "4", sWriter)

        sWriter.Close()

        Dim fInfo As New FileInfo(ABInputAcDataFile)

        ' When nothing was written the file is removed, so the next ABAcReadySub finds no file and
        ' exits early.
        If fInfo.Length = 0 Then
            File.Delete(ABInputAcDataFile)
        End If

    End Sub
    Private Sub ABAcDataSaveEngineSub(ByRef ABHt As Hashtable, ABNo As String, ByRef sWriter As StreamWriter)

        For Each str As String In ABHt.Keys
            If IsDate(ABHt(str)) = True Then
                ' Keeps only values that parse as dates newer than one year ago: an entry added
                ' 300 days ago is written, and one added 400 days ago is dropped.
                If CDate(ABHt(str)) > Today.AddYears(-1) Then
                    sWriter.WriteLine(ABNo & ControlChars.Tab & str & ControlChars.Tab & ABHt(str))
                End If
            End If
        Next

    End Sub
    Public Sub aCompleteSetSub(ByRef cBox As Object, ByRef hTable As Hashtable)

        Dim ch As New System.Windows.Forms.AutoCompleteStringCollection

        For Each key As String In hTable.Keys
            ch.Add(key)
        Next

        ' cBox is late-bound; the list is used only by a control whose source is CustomSource, as
        ' ABAutoCompleteSetSub sets for the input form's boxes.
        cBox.AutoCompleteCustomSource = ch
        ch = Nothing

    End Sub
End Module
