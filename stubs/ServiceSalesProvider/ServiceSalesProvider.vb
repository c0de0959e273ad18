' Stand-in for the Northwind sales remote service: monthly sales from orders.csv, as a table and as a chart.
Public Class ServiceSalesProvider
    Inherits MarshalByRefObject

    Public Function GetSalesReport(ByVal Year As Integer) As DataSet
        Dim Sales As New DataTable("Sales")
        Sales.Columns.Add("Month", GetType(Integer))
        Sales.Columns.Add("Total", GetType(Decimal))
        For Month As Integer = 1 To 12
            Sales.Rows.Add(Month, 0D)
        Next
        For Each Line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "orders.csv")).Skip(1)
            Dim Fields() As String = Line.Split(","c)
            Dim OrderDate As Date = Date.ParseExact(Fields(1), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            If OrderDate.Year = Year Then
                Dim Row As DataRow = Sales.Rows(OrderDate.Month - 1)
                Row("Total") += Decimal.Parse(Fields(2), Globalization.CultureInfo.InvariantCulture)
            End If
        Next
        Dim Report As New DataSet("SalesReport")
        Report.Tables.Add(Sales)
        Return Report
    End Function

    Public Function GetSalesReportBarChart(ByVal Year As Integer) As String
        Dim Sales As DataTable = GetSalesReport(Year).Tables(0)
        Dim Max As Decimal = 1
        For Each Row As DataRow In Sales.Rows
            Max = Math.Max(Max, CDec(Row("Total")))
        Next
        Dim Chart As New Bitmap(480, 240)
        Dim g As Graphics = Graphics.FromImage(Chart)
        g.Clear(Color.White)
        For i As Integer = 0 To 11
            Dim Height As Integer = CInt(200 * CDec(Sales.Rows(i)("Total")) / Max)
            g.FillRectangle(Brushes.SteelBlue, 12 + i * 38, 220 - Height, 28, Height)
        Next
        g.Dispose()
        Dim Jpeg As New MemoryStream()
        Chart.Save(Jpeg, ImageFormat.Jpeg)
        Dim Bytes() As Byte = Jpeg.ToArray()
        Dim Xml As New MemoryStream()
        Dim Writer As New XmlTextWriter(Xml, New Text.UTF8Encoding(False))
        Writer.WriteStartDocument()
        Writer.WriteStartElement("jpeg")
        Writer.WriteAttributeString("Size", Bytes.Length.ToString())
        Writer.WriteBinHex(Bytes, 0, Bytes.Length)
        Writer.WriteEndElement()
        Writer.Close()
        Return Text.Encoding.UTF8.GetString(Xml.ToArray())
    End Function
End Class
