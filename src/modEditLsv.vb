' Helpers that act on the checked rows of Form1.ListView1: one counts them and the other removes
' them.
Option Strict On

Module modEditLsv
    Public Sub delSelectedItems()
        Dim iCnt As Integer
        Dim i As Integer = 0
        ' The loop runs once per original row. After a removal, iCnt stays on the same index
        ' because the next row slides into it. For example, with rows A, B (checked), C, the loop
        ' looks at indexes 0, 1 and 1.
        For i = 1 To Form1.ListView1.Items.Count
            If Form1.ListView1.Items(iCnt).Checked = True Then
                Form1.ListView1.Items(iCnt).Remove()
                iCnt = iCnt - 1
            End If
            iCnt = iCnt + 1
        Next
    End Sub

    ''' <summary>
    ''' Returns the count of checked rows.
    ''' </summary>
    Public Function chkSelectedItems() As Integer
        Dim i As Integer = 0
        Dim sCnt As Integer = 0
        For i = 0 To Form1.ListView1.Items.Count - 1
            If Form1.ListView1.Items(i).Checked = True Then
                sCnt += 1
            End If
        Next
        Return sCnt
    End Function
End Module
