using System;
using System.Threading;

namespace MivoTix.Network
{
	public class Hostdata
	{
		public string IP, Hostname;
	}

	public delegate void IPfoundEventHandler(Hostdata Hostdata);
	public delegate void ScanEventHandler();

	/// <summary>
	/// Tries x.y.z.1 to x.y.z.254 on one port with several threads. The events come on the thread that
	/// created the scanner (the UI thread): IPfound for each address that accepts a connection,
	/// PerformPBStep for each address tried, ScanFinished once at the end.
	/// </summary>
	public class ServerScanner
	{
		public event IPfoundEventHandler IPfound;
		public event ScanEventHandler PerformPBStep, ScanFinished;

		private readonly SynchronizationContext context = SynchronizationContext.Current;
		private readonly string net;
		private readonly int port, threads, timeout;
		private int next, running;

		/// <summary>
		/// ip is the network address (x.y.z.0); timeout is in milliseconds. flag and n are not used.
		/// </summary>
		public ServerScanner(string ip, int port, int threads, int timeout, bool flag, int n)
		{
			this.net = ip.Substring(0, ip.LastIndexOf('.') + 1);
			this.port = port;
			this.threads = threads;
			this.timeout = timeout;
		}

		public void StartScan()
		{
			next = 0;
			running = threads;
			for (int i = 0; i < threads; i++)
			{
				Thread thread = new Thread(new ThreadStart(Scan));
				thread.IsBackground = true;
				thread.Start();
			}
		}

		private void Scan()
		{
			int host;
			while ((host = Interlocked.Increment(ref next)) <= 254)
			{
				string ip = net + host;
				try
				{
					NetInterop.Connect(ip, port, timeout).Close();
					Hostdata found = new Hostdata();
					found.IP = ip;
					found.Hostname = NetInterop.HostName(ip);
					NetInterop.Raise(context, new SendOrPostCallback(RaiseIPfound), found);
				}
				catch (Exception) { } // nothing listens there
				NetInterop.Raise(context, new SendOrPostCallback(RaisePerformPBStep), null);
			}
			if (Interlocked.Decrement(ref running) == 0)
				NetInterop.Raise(context, new SendOrPostCallback(RaiseScanFinished), null);
		}

		private void RaiseIPfound(object found) { if (IPfound != null) IPfound((Hostdata)found); }
		private void RaisePerformPBStep(object state) { if (PerformPBStep != null) PerformPBStep(); }
		private void RaiseScanFinished(object state) { if (ScanFinished != null) ScanFinished(); }
	}
}
