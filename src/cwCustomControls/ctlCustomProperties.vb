Imports cwLanguage

Namespace Global.cwCustomControls

    ''' <summary>
    ''' A table of thermal custom properties (name, value, unit) given to the board model or to the
    ''' component models.
    ''' </summary>
    Public Class ctlCustomProperties
        Inherits UserControl

        Private ReadOnly grid As New DataGridView With {.Dock = DockStyle.Fill, .Name = "grid"}

        ''' <summary>True when the table holds the board's properties, False for the components'.</summary>
        Public Property IsBoard As Boolean

        Public Sub New()
            Controls.Add(grid)
        End Sub

        ''' <summary>Sets up the columns: property, value and unit.</summary>
        Public Sub PopulateTableColumnsFromDefaults()
            grid.Columns.Clear()
            grid.Columns.Add("colName", clsLanguage.langStr(5009))
            grid.Columns.Add("colValue", clsLanguage.langStr(5010))
            grid.Columns.Add("colUnit", clsLanguage.langStr(5011))
        End Sub

        ''' <summary>Fills the table with the default properties of a board or of a component.</summary>
        Public Sub PopulateTableContentsFromDefaults(ByVal isBoard As Boolean)
            Me.IsBoard = isBoard
            grid.Rows.Clear()
            If isBoard Then
                grid.Rows.Add("Conductivity", "0.3", "W/m.K")
                grid.Rows.Add("Density", "1850", "kg/m^3")
                grid.Rows.Add("Specific heat", "1100", "J/kg.K")
            Else
                grid.Rows.Add("Power", "0", "W")
                grid.Rows.Add("Conductivity", "0.2", "W/m.K")
            End If
        End Sub

        ''' <summary>Fills the table from rows joined by <paramref name="rowDelim"/>, their cells joined by <paramref name="colDelim"/>.</summary>
        Public Sub PopulateTableByDelimitedString(ByVal s As String, ByVal colDelim As String, ByVal rowDelim As String)
            grid.Rows.Clear()
            For Each row As String In Split(s, rowDelim)
                grid.Rows.Add(Split(row, colDelim))
            Next
        End Sub

        ''' <summary>The table's rows joined by <paramref name="rowDelim"/>, their cells joined by <paramref name="colDelim"/>.</summary>
        Public Function GetDelimitedStringFromContents(ByVal colDelim As String, ByVal rowDelim As String) As String
            Dim rows As New List(Of String)
            For Each row As DataGridViewRow In grid.Rows
                If row.IsNewRow Then Continue For
                Dim cells As New List(Of String)
                For Each cell As DataGridViewCell In row.Cells
                    cells.Add(CStr(cell.Value))
                Next
                rows.Add(String.Join(colDelim, cells))
            Next
            Return String.Join(rowDelim, rows)
        End Function

    End Class

End Namespace
