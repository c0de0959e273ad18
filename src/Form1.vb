' Lets the user pick a year and fetch that year's sales report from a remoting service, either as
' a table or as a bar-chart image. Load must run first: it registers the client type so that later
' `New ServiceSalesProvider()` calls reach the remote URL. The chart path saves the returned XML,
' decodes its BinHex payload into a bitmap and shows the picture box. The data path hides the
' picture box and shows the Data control instead.
Imports System.IO
Imports System.Xml
Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'registering client type
        System.Runtime.Remoting.RemotingConfiguration.RegisterWellKnownClientType( _
            GetType(XmlNet.VB.ServiceSalesProvider), "http://localhost/SalesReport/ServiceSalesProvider_VB.rem")

        'adding elements
        Years.Items.Add("1996")
        Years.Items.Add("1997")
        Years.Items.Add("1998")
        ' Index 1 selects "1997" as the default year.
        Years.SelectedIndex = 1
        ' Data copies the picture box's size and anchor so that the two controls can swap
        ' visibility in the same place.
        Data.Size = PictureContainer.Size
        Data.Anchor = PictureContainer.Anchor
        UpdateStatus("Ready")

    End Sub

    Private Sub ButtonGetChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetChart.Click
        ' Years.Text must parse as an integer, or Convert throws before any service call.
        Dim Year As Integer = Convert.ToInt32(Years.Text)
        Dim remoteObj As XmlNet.VB.ServiceSalesProvider
        'connect
        UpdateStatus("Connecting to the service...")
        ' Because of the registration in Load, this creates a proxy to the remote object, not a
        ' local instance.
        remoteObj = New XmlNet.VB.ServiceSalesProvider()
        'get
        Dim Report As Bitmap
        UpdateStatus("Downloading image...")
        Dim ReportStr As String = remoteObj.GetSalesReportBarChart(Year)
        'save
        Dim salesFile As New StreamWriter("image.xml")
        salesFile.Write(ReportStr)
        salesFile.Close()
        'display
        UpdateStatus("Decoding image...")
        Report = EncodedXmlToBitmap(ReportStr)
        Data.Visible = False
        PictureContainer.Visible = True
        PictureContainer.SizeMode = PictureBoxSizeMode.StretchImage
        PictureContainer.Image = Report
        Title.Text = "Sales Report for " & Year.ToString()
        UpdateStatus("Done")
    End Sub

    Private Sub ButtonGetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetData.Click
        Dim Year As Integer = Convert.ToInt32(Years.Text)
        Dim remoteObj As XmlNet.VB.ServiceSalesProvider
        'connect
        UpdateStatus("Connecting to the service...")
        remoteObj = New XmlNet.VB.ServiceSalesProvider()
        'get
        UpdateStatus("Downloading data...")
        Dim SalesReport As DataSet = remoteObj.GetSalesReport(Year)
        'format
        PictureContainer.Visible = False
        Data.Visible = True
        ' Only the first table of the returned DataSet is shown.
        Data.DataSource = SalesReport.Tables(0)
        Title.Text = "Sales Report for " & Year.ToString()
        UpdateStatus("Done")
    End Sub

    Private Function EncodedXmlToBitmap(ByVal encImage As String) As Bitmap
        Dim bmp As Bitmap = Nothing
        Dim Reader As StringReader = New StringReader(encImage)
        'load the encoded image
        Dim XmlReader As XmlTextReader = New XmlTextReader(Reader)
        XmlReader.Read()

        'skip the xml declaration
        XmlReader.MoveToContent() ' skip forward to next content node
        ' Any other root element leaves bmp as Nothing, so the picture box is cleared.
        If XmlReader.LocalName = "jpeg" Then
            ' The Size attribute gives the byte count to decode from the element's BinHex text.
            Dim Size As Integer = Convert.ToInt32(XmlReader.Item("Size"))
            Dim bytes(Size) As Byte
            XmlReader.ReadBinHex(bytes, 0, Size)
            Dim s As MemoryStream = New MemoryStream()
            s.Write(bytes, 0, bytes.Length)
            ' The bitmap reads from s for as long as it lives, so s stays open.
            bmp = New Bitmap(s)
        End If
        XmlReader.Close()
        Return bmp

    End Function

    Private Sub UpdateStatus(ByVal msg As String)
        Status.Text = msg
    End Sub
End Class
