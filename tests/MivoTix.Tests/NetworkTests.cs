/*
 * Tests two network classes over loopback: a client asking a server for its device data, which is
 * refused by a blacklist or a wrong password, and a scanner that reports progress steps until it
 * finishes. Each event completes a TaskCompletionSource that the test then waits on.
 */
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Threading.Tasks;
using MivoTix.Network;
using Xunit;

namespace MivoTix.Tests
{
	public class NetworkTests
	{
		const string Local = "127.0.0.1";

		// Without a SynchronizationContext (xunit sets one per test) the classes raise their events directly.
		static void NoContext() { SynchronizationContext.SetSynchronizationContext(null); }

		/// <summary>
		/// A hang fails the test after five seconds instead of blocking it forever.
		/// </summary>
		static T Wait<T>(TaskCompletionSource<T> result)
		{
			Assert.True(result.Task.Wait(5000), "no answer in time");
			return result.Task.Result;
		}

		static (string data, bool success) Read(NetworkCommunication client, string password)
		{
			var result = new TaskCompletionSource<(string, bool)>();
			// Handlers from earlier reads stay attached to the client, but TrySetResult on their
			// completed sources just returns false.
			client.NetworkRequestDeviceData += (index, data, success) => result.TrySetResult((data, success));
			client.RequestDeviceData(Local, password);
			return Wait(result);
		}

		[Fact]
		public void BlacklistedAddressAndWrongPasswordAreRefused()
		{
			NoContext();
			var server = new NetworkCommunication(0, 47812, true, true) { DeviceData = "data" };
			server.BlackList = new[] { new NetworkCommunication.TIpList { IpBegin = "127.0.0.0", IpEnd = "127.0.0.9" } };
			var client = new NetworkCommunication(0, 47812, false, false);
			Assert.Equal(("", false), Read(client, ""));

			server.BlackList = null;
			server.UseReadPass = true;
			server.ReadPass = "secret";
			Assert.Equal(("", false), Read(client, "wrong"));
			Assert.Equal(("data", true), Read(client, "secret"));
		}

		// No window test counts the progress steps: one for each of the 254 addresses, found or not.
		[Fact]
		public void ScannerStepsOncePerAddressThenFinishes()
		{
			NoContext();
			var listener = new TcpListener(IPAddress.Loopback, 47816);
			listener.Start();
			var scanner = new ServerScanner("127.0.0.0", 47816, 20, 1000, true, 1);
			int steps = 0;
			var finished = new TaskCompletionSource<bool>();
			// Interlocked.Increment keeps the count exact if steps arrive on different threads.
			scanner.PerformPBStep += () => Interlocked.Increment(ref steps);
			scanner.ScanFinished += () => finished.TrySetResult(true);
			scanner.StartScan();
			Wait(finished);
			listener.Stop();
			Assert.Equal(254, steps);
		}
	}
}
