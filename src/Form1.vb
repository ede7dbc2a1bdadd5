Imports System.Xml.XPath

Public Class Form1

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Initialize the ListView.
        ListView1.View = View.Details
        ' In-place editing changes only the item text, which is the first column.
        ListView1.LabelEdit = True
        ListView1.AllowColumnReorder = True
        ListView1.CheckBoxes = True
        ListView1.FullRowSelect = True
        ListView1.GridLines = True

        ' Create columns for the items and subitems.
        ListView1.Columns.Add("Nr:     ", -2, HorizontalAlignment.Left)

        ' Keep PrinterShare as the second column added. Both load buttons resize column index 1,
        ' and AllowColumnReorder changes only the display order, not that index.
        ListView1.Columns.Add("PrinterShare", -2, HorizontalAlignment.Left)
        ListView1.Columns.Add("Description", -2, HorizontalAlignment.Left)

        ' Auto Resize Columns.
        ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

    End Sub


    Private Sub ListView1_SelectedIndexChanged( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs _
        ) Handles ListView1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Clearing first makes each import replace the list rather than add to it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Import the CSV file and save it into the ListView.

        ' Clear any previous data:
        ListView1.Items.Clear()


        ' Call the Import Module:
        csvImport()

        ' Auto Resize Column 2 (Printername)
        ListView1.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.ColumnContent)

        ' Update the ListView
        ListView1.Update()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Create the Building Block

        ' Call the module to create the Building Block:
        CreateBB()
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Clearing first means a directory query discards any CSV rows already listed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Query AD for printers:

        ' Clear any previous data:
        ListView1.Items.Clear()

        ' Call the module to query the AD
        modQueryAD.QueryPrinters()


        ' Auto Resize Column 2 (Printername)
        ListView1.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.ColumnContent)

        ' Update the ListView
        ListView1.Update()
    End Sub


    Private Sub ccbConState1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbConState1.SelectedIndexChanged

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click

    End Sub

    ''' <summary>
    ''' Column widths are not recalculated here, so the PrinterShare column keeps the width it had
    ''' before the rows were deleted.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Delete the selected Items

        delSelectedItems()

        ' Update the ListView
        ListView1.Update()
    End Sub

End Class
