// Stand-in for the serial driver's DataReceived notification, which Mono never raises: once the
// main form hands it a port, a timer on the form's thread raises that port's own DataReceived
// (through Mono's internal SerialPort.OnDataReceived) whenever bytes wait while the port is open,
// one raise at a time. Where the runtime raises the event itself, it does nothing.
using System;
using System.IO.Ports;
using System.Reflection;
using System.Windows.Forms;

namespace DStarTVStubs
{
    public static class SerialEvents
    {
        public static void Attach(SerialPort port)
        {
            MethodInfo raise = typeof(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance | BindingFlags.NonPublic, null, new[] { typeof(SerialDataReceivedEventArgs) }, null);
            ConstructorInfo args = typeof(SerialDataReceivedEventArgs).GetConstructor(BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public, null, new[] { typeof(SerialData) }, null);
            if (Type.GetType("Mono.Runtime") == null || raise == null || args == null) return;
            bool raising = false;
            Timer timer = new Timer { Interval = 20 };
            timer.Tick += delegate
            {
                if (raising) return;
                raising = true;
                try
                {
                    if (port.IsOpen && port.BytesToRead > 0)
                        raise.Invoke(port, new[] { args.Invoke(new object[] { SerialData.Chars }) });
                }
                catch (Exception) { }
                finally { raising = false; }
            };
            port.Disposed += delegate { timer.Dispose(); };
            timer.Start();
        }
    }
}
