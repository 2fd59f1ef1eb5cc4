Imports System.Xml

Namespace Excel

    ''' <summary>
    ''' Writes a data set as an Excel XML workbook (SpreadsheetML), which Excel opens under the .xls
    ''' name the caller chooses: one worksheet a table, a header row of column names, then the rows.
    ''' </summary>
    Public Class ExcelSummary

        Private Const ss As String = "urn:schemas-microsoft-com:office:spreadsheet"

        Public Shared Sub ExportToExcel_Fast(ByVal ds As DataSet, ByVal path As String)
            Using w As XmlWriter = XmlWriter.Create(path, New XmlWriterSettings With {.Indent = True})
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, ss)
                For Each table As DataTable In ds.Tables
                    w.WriteStartElement("Worksheet", ss)
                    ' Excel takes sheet names of at most 31 characters.
                    w.WriteAttributeString("Name", ss, Strings.Left(table.TableName, 31))
                    w.WriteStartElement("Table", ss)
                    w.WriteStartElement("Row", ss)
                    For Each column As DataColumn In table.Columns
                        WriteCell(w, "String", column.ColumnName)
                    Next
                    w.WriteEndElement()
                    For Each row As DataRow In table.Rows
                        w.WriteStartElement("Row", ss)
                        For Each column As DataColumn In table.Columns
                            ' Number columns (SByte to Decimal) become Number cells, the rest text.
                            Dim code As TypeCode = Type.GetTypeCode(column.DataType)
                            If row(column) Is DBNull.Value Then
                                WriteCell(w, Nothing, Nothing)
                            ElseIf code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal Then
                                WriteCell(w, "Number", Convert.ToString(row(column), Globalization.CultureInfo.InvariantCulture))
                            Else
                                WriteCell(w, "String", row(column).ToString)
                            End If
                        Next
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            End Using
        End Sub

        ''' <summary>
        ''' A cell with no type is written empty, so the cells after it keep their columns.
        ''' </summary>
        Private Shared Sub WriteCell(ByVal w As XmlWriter, ByVal type As String, ByVal text As String)
            w.WriteStartElement("Cell", ss)
            If type IsNot Nothing Then
                w.WriteStartElement("Data", ss)
                w.WriteAttributeString("Type", ss, type)
                w.WriteString(text)
                w.WriteEndElement()
            End If
            w.WriteEndElement()
        End Sub
    End Class
End Namespace
