using System;
using AxRasDialerCtrl;

// The dialer wrapper with its handlers. Its multicaster raises the events as the control's
// connection point does; Mono hosts no ActiveX control to raise them itself.
class Program
{
    static void Main()
    {
        var dialer = new AxDialer();
        dialer.OnConnect += (sender, e) => Console.WriteLine("connected; sender is the wrapper: " + (sender == dialer));
        dialer.OnLastError += (sender, e) =>
        {
            Console.WriteLine("last error " + e.errorCode + ": " + e.errorString);
            e.response = 1;
        };
        dialer.OnStatus += (sender, e) => Console.WriteLine("status " + e.state);

        var control = new AxDialerEventMulticaster(dialer);
        control.Connect();
        short code = 678, response = 0, state = 3;
        string text = "no answer";
        control.LastError(ref code, ref text, ref response);
        Console.WriteLine("response back to the control: " + response);
        control.Status(ref state);
    }
}
