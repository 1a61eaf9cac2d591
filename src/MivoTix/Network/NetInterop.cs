using System;
using System.Collections;
using System.IO;
using System.Net;
using System.Net.NetworkInformation;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace MivoTix.Network
{
	/// <summary>
	/// Handles one accepted connection; the listener closes it afterwards.
	/// </summary>
	internal delegate void ConnectionHandler(TcpClient client);

	/// <summary>
	/// Local address lookup, and the TCP helpers the other network classes share: one message per
	/// connection, UTF-8, ended by closing the sending side; an answer may come back the same way.
	/// </summary>
	public class NetInterop
	{
		private static readonly Hashtable listeners = new Hashtable();

		/// <summary>
		/// The first IPv4 address of an active interface other than loopback, else 127.0.0.1.
		/// </summary>
		public static string GetLocalIP()
		{
			foreach (NetworkInterface ni in NetworkInterface.GetAllNetworkInterfaces())
				if (ni.OperationalStatus != OperationalStatus.Down && ni.NetworkInterfaceType != NetworkInterfaceType.Loopback)
					foreach (UnicastIPAddressInformation a in ni.GetIPProperties().UnicastAddresses)
						if (a.Address.AddressFamily == AddressFamily.InterNetwork)
							return a.Address.ToString();
			return IPAddress.Loopback.ToString();
		}

		/// <summary>
		/// Raises on the thread of the given context (the UI thread), or directly when there is none.
		/// </summary>
		internal static void Raise(SynchronizationContext context, SendOrPostCallback raise, object state)
		{
			if (context == null)
				raise(state);
			else
				context.Post(raise, state);
		}

		/// <summary>
		/// Listens on every address and handles each connection on a thread of its own, then closes it; a
		/// connection that fails is dropped. A new listener on a port stops the one this process
		/// opened there before, so a closed window's port can be opened again.
		/// </summary>
		internal static TcpListener Listen(int port, ConnectionHandler accepted)
		{
			TcpListener listener = new TcpListener(IPAddress.Any, port);
			// On Unix this only lets the port be bound again while closed connections wait (TIME_WAIT);
			// on Windows it would let two listeners share the port, so it is left off there.
			if (Environment.OSVersion.Platform == PlatformID.Unix)
				listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, true);
			lock (listeners)
			{
				TcpListener old = (TcpListener)listeners[port];
				if (old != null)
					old.Stop();
				listeners[port] = listener;
				listener.Start();
			}
			Thread thread = new Thread(new ThreadStart(new Acceptor(listener, accepted).Run));
			thread.IsBackground = true;
			thread.Start();
			return listener;
		}

		/// <summary>
		/// Accepts connections until its listener is stopped.
		/// </summary>
		private class Acceptor
		{
			private readonly TcpListener listener;
			private readonly ConnectionHandler accepted;

			public Acceptor(TcpListener listener, ConnectionHandler accepted)
			{
				this.listener = listener;
				this.accepted = accepted;
			}

			public void Run()
			{
				try
				{
					while (true)
					{
						TcpClient client = listener.AcceptTcpClient();
						// Not on the pool: the handler waits for the other side, whose connection the pool
						// completes when it is in this process too.
						Thread handler = new Thread(new ParameterizedThreadStart(Handle));
						handler.IsBackground = true;
						handler.Start(client);
					}
				}
				catch (Exception) { } // stopped
			}

			private void Handle(object client)
			{
				try { accepted((TcpClient)client); }
				catch (Exception) { }
				finally { ((TcpClient)client).Close(); }
			}
		}

		/// <summary>
		/// Throws when no connection is made within the timeout.
		/// </summary>
		internal static TcpClient Connect(string host, int port, int timeout)
		{
			TcpClient client = new TcpClient();
			if (!client.ConnectAsync(host, port).Wait(timeout))
			{
				client.Close();
				throw new TimeoutException(host + ":" + port);
			}
			client.ReceiveTimeout = timeout;
			return client;
		}

		/// <summary>
		/// Sends a message and returns the answer ("" when the other side closes without one).
		/// </summary>
		internal static string Exchange(string host, int port, string message, int timeout)
		{
			using (TcpClient client = Connect(host, port, timeout))
			{
				Send(client, message);
				return Receive(client);
			}
		}

		internal static void Send(TcpClient client, string message)
		{
			byte[] data = Encoding.UTF8.GetBytes(message);
			client.GetStream().Write(data, 0, data.Length);
			client.Client.Shutdown(SocketShutdown.Send);
		}

		internal static string Receive(TcpClient client)
		{
			return new StreamReader(client.GetStream(), Encoding.UTF8).ReadToEnd();
		}

		internal static string SenderIP(TcpClient client)
		{
			return ((IPEndPoint)client.Client.RemoteEndPoint).Address.ToString();
		}

		/// <summary>
		/// The name the address resolves to, or "" when it has none.
		/// </summary>
		internal static string HostName(string ip)
		{
			try { return Dns.GetHostEntry(ip).HostName; }
			catch (Exception) { return ""; }
		}
	}
}
