' Drives Form1 as the program does; the buttons reach the service stand-in through the remoting proxy.
' One form for all, as Load registers the client type once an application: the start test runs first.
<TestCaseOrderer("ServiceConsumer.ByName", "ServiceConsumer.Tests")>
Public Class Form1Tests
    ''' <summary>
    ''' Built once, on first use of the class, and kept for every test, so each test sees the combo
    ''' box, title and status as earlier tests left them.
    ''' </summary>
    Private Shared ReadOnly Form As New Form1()

    Shared Sub New()
        ' Showing the form raises its Load event here, so Load has run before any test reads a
        ' control.
        Form.Show()
    End Sub

    Private Shared Function Find(ByVal Name As String) As Object
        ' Looks up only the form's direct child controls by name. The result is untyped, so the
        ' tests bind it late or convert it on assignment.
        Return Form.Controls(Name)
    End Function

    <Fact>
    Public Sub AtStartYearsAreListedAndStatusIsReady()
        Dim Years As ComboBox = Find("Years")
        Assert.Equal(New String() {"1996", "1997", "1998"}, Years.Items.Cast(Of String)())
        Assert.Equal("1997", Years.Text)
        Assert.Equal("Ready", Find("Status").Text)
    End Sub

    <Fact>
    Public Sub GetDataShowsTheYearsMonthlyTotals()
        ' Setting the text is enough for the button handler to read the chosen year, so no
        ' selection event is needed.
        Find("Years").Text = "1996"
        Find("ButtonGetData").PerformClick()
        Dim Sales As DataTable = Find("Data").DataSource
        Assert.True(Find("Data").Visible)
        Assert.Equal(12, Sales.Rows.Count)
        Assert.Equal(0D, Sales.Rows(0)("Total"))
        ' Row index is month minus one, so row 6 is July and row 0 is January.
        Assert.Equal(2110.96D, Sales.Rows(6)("Total"))
        Assert.Equal("Sales Report for 1996", Find("Title").Text)
        Assert.Equal("Done", Find("Status").Text)
    End Sub

    <Fact>
    Public Sub GetChartShowsAndSavesTheJpeg()
        ' Deleting first means the load below proves this click wrote the file, not an earlier
        ' run.
        File.Delete("image.xml")
        Find("Years").Text = "1998"
        Find("ButtonGetChart").PerformClick()
        Dim Chart As Drawing.Image = Find("PictureContainer").Image
        Assert.Equal(Drawing.Imaging.ImageFormat.Jpeg, Chart.RawFormat)
        Dim Saved As New Xml.XmlDocument()
        Saved.Load("image.xml")
        Assert.Equal("jpeg", Saved.DocumentElement.Name)
        Assert.Equal("Sales Report for 1998", Find("Title").Text)
        Assert.Equal("Done", Find("Status").Text)
    End Sub

    <Fact>
    Public Sub XmlOtherThanJpegGivesNoImage()
        ' Reflection reaches the private decoder. If it is renamed, Decode is Nothing and Invoke
        ' throws.
        Dim Decode As MethodInfo = GetType(Form1).GetMethod("EncodedXmlToBitmap", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.Null(Decode.Invoke(Form, New Object() {"<?xml version=""1.0""?><png Size=""1"">FF</png>"}))
    End Sub
End Class

''' <summary>
''' Sorts test methods by name, giving AtStart…, GetChart…, GetData…, Xml…, so the start test sees
''' the untouched form.
''' </summary>
Public Class ByName
    Implements Sdk.ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As Abstractions.ITestCase)(ByVal TestCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements Sdk.ITestCaseOrderer.OrderTestCases
        Return TestCases.OrderBy(Function(TestCase) TestCase.TestMethod.Method.Name)
    End Function
End Class
