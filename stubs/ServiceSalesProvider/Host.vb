' Stand-in for the Northwind sales remote service: the host that serves ServiceSalesProvider.
Module Host
    Sub Main()
        ChannelServices.RegisterChannel(New Http.HttpChannel(80), False)
        RemotingConfiguration.RegisterWellKnownServiceType(GetType(ServiceSalesProvider), _
            "SalesReport/ServiceSalesProvider_VB.rem", WellKnownObjectMode.SingleCall)
        Console.WriteLine("Listening on http://localhost/SalesReport/ServiceSalesProvider_VB.rem")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
