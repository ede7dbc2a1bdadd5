' Reads a chosen CSV file into Form1.ListView1 as one row per line, numbering the new rows after
' the existing ones.
Option Strict On
Imports System.Windows.Forms
Imports System.IO

Module modImport
    Public Sub csvImport()
        Dim sPath As String
        Dim strLine As String
        Dim strErr As String
        ' Row numbers are kept as text. With 4 rows already in the list, the first imported line
        ' gets "5".
        Dim sCnt As String = (Form1.ListView1.Items.Count + 1).ToString

        sPath = ""

        With Form1.OpenFileDialog1
            .Filter = "CSV File|*.csv"

            Select Case .ShowDialog()
                Case DialogResult.OK
                    sPath = .FileName
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        End With

        Try
            ' The True argument lets the reader detect the encoding from a byte order mark. Only
            ' an IOException is caught and shown as a message.
            Dim objReader As New StreamReader(sPath, True)
            Dim listItem As ListViewItem
            Do While objReader.Peek() <> -1
                listItem = New ListViewItem(sCnt, 1)
                strLine = objReader.ReadLine()

                ' All four characters split fields, so "\\srv\p1;Floor.2" gives three sub-items.
                ' The first field becomes sub-item 1, which CreateBB writes as the printer.
                Dim objArray() As String = strLine.Split(";"c, ","c, "."c, ":"c)
                Dim strField As String
                For Each strField In objArray
                    listItem.SubItems.Add(strField)
                Next
                Form1.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {listItem})

                sCnt = (CDbl(sCnt) + 1).ToString
            Loop
            objReader.Close()
        Catch ex As IOException
            strErr = "An error occured: " & vbCrLf & vbCrLf & ex.Message & vbCrLf
            MsgBox(strErr, MsgBoxStyle.Critical)
        End Try

    End Sub
End Module
