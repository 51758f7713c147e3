' Shows a read-only grid of shift records from clsMDBConn.getDSSHIFTS. On Load, ShiftHistory
' builds a table style with six columns mapped to the data's field names, setting headers, widths,
' date formats and placeholder text for empty values. It then binds the data set's first table
' through a DataView that forbids adding rows.
Imports System.Data.Odbc

Partial Public Class frmShiftHistory

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub ShiftHistory()
        Dim objdbconn As New clsMDBConn
        Dim ds As New DataSet
        Dim boldstyleCol0 As New DataGridTextBoxColumn
        Dim boldstyleCol1 As New DataGridTextBoxColumn
        Dim boldstyleCol2 As New DataGridTextBoxColumn
        Dim boldstyleCol3 As New DataGridTextBoxColumn
        Dim boldstyleCol4 As New DataGridTextBoxColumn
        Dim boldstyleCol5 As New DataGridTextBoxColumn
        Dim boldStyleTable As New DataGridTableStyle
        boldStyleTable.MappingName = "XXX"

        ds = objdbconn.getDSSHIFTS
        Me.Text = "Shift History"
        With boldstyleCol0
            .MappingName = "ShiftNo"
            .HeaderText = "Shift number"
            .Width = 80
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With boldstyleCol1
            .MappingName = "StartDate"
            .HeaderText = "Start Date"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
            ' Abbreviated weekday, two-digit day, abbreviated month name, two-digit year and
            ' 24-hour time.
            .Format = "ddd, dd-MMM-yy HH:mm"
        End With
        With boldstyleCol2
            .MappingName = "ClosingDate"
            .HeaderText = "End Date"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            ' An empty end date shows as "busy"; the duration and closed-by columns use the same
            ' text, so an unfinished shift reads "busy" across all three.
            .NullText = "busy"
            .Format = "ddd, dd-MMM-yy HH:mm"
        End With
        With boldstyleCol3
            ' No Format is set, so the h:m:s text in the header must already be the shape of the
            ' Diff values the data supplies.
            .MappingName = "Diff"
            .HeaderText = "Duration (h:m:s)"
            .Width = 90
            .Alignment = HorizontalAlignment.Left
            .NullText = "busy"
        End With
        With boldstyleCol4
            .MappingName = "ShiftStartedby"
            .HeaderText = "Started by"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = ""
        End With
        With boldstyleCol5
            .MappingName = "ShiftClosedby"
            .HeaderText = "Ended by"
            .Width = 130
            .Alignment = HorizontalAlignment.Left
            .NullText = "busy"
        End With

        ' The order of the Add calls sets the left-to-right column order in the grid.
        With boldStyleTable.GridColumnStyles
            .Add(boldstyleCol0)
            .Add(boldstyleCol1)
            .Add(boldstyleCol2)
            .Add(boldstyleCol3)
            .Add(boldstyleCol4)
            .Add(boldstyleCol5)
        End With
        Me.DataGrid1.TableStyles.Add(boldStyleTable)
        ' With no rows the grid shows only its column headers; a table must still be present at
        ' index 0.
        With DataGrid1
            ' With AllowNew off the grid shows no blank new-row line, so users cannot append
            ' shifts from here.
            .DataSource = New DataView(ds.Tables(0)) With {.AllowNew = False}
        End With
    End Sub


    Private Sub frmShiftHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled once, when the form first loads.
        ShiftHistory()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
