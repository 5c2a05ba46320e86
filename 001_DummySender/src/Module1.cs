/*
 * Reads a target IP address and port from the console, connects a broadcast-enabled UDP client to
 * them, then sends each typed line as one ASCII datagram until input ends. Bad input or a failed
 * connect ends the program after a keypress.
 */
using System;
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace DummySender {
    internal static class Module1 {
        public static UdpClient udpClient;
        public static string ip;
        public static int port;

        static Module1()
        {
            udpClient = new UdpClient { EnableBroadcast = true };
            ip = "192.168.1.255";
            port = 12061;
        }

        [STAThread]
        public static void Main()
        {
            byte[] dgram;
            string text;

            Console.WriteLine("Enter IP address to send on (ie 192.168.0.255):");
            // The user's entry replaces the static-constructor defaults.
            ip = Console.ReadLine();
            Console.WriteLine("Enter port to send on (ie 12061):");
            try
            {
                port = Convert.ToInt32(Console.ReadLine());
            }
            catch (Exception ex)
            {
                Console.WriteLine("Invalid port");
                Console.WriteLine(ex.Message);
                Console.WriteLine("Press any key to exit");
                Console.ReadKey();
                return;
            }
            try
            {
                // On UDP, Connect sends nothing. It fixes the default remote endpoint, so Send
                // below needs no address.
                udpClient.Connect(IPAddress.Parse(ip), port);
            }
            catch (Exception ex)
            {
                Console.WriteLine("Failed to connect. Check that IP and port are valid.");
                Console.WriteLine(ex.Message);
                Console.WriteLine("Press any key to exit");
                Console.ReadKey();
                return;
            }

            Console.WriteLine("Broadcasting on " + ip + " port " + port.ToString());
            while (true)
            {
                text = Console.ReadLine();
                // ReadLine returns null when input ends, which stops the loop and exits.
                if (text == null) break;
                try
                {
                    // Non-ASCII characters become '?', so "héllo" sends five bytes.
                    dgram = Encoding.ASCII.GetBytes(text);
                    udpClient.Send(dgram, dgram.Length);
                }
                catch (Exception ex)
                {
                    Console.WriteLine("Send failed.");
                    Console.WriteLine(ex.Message);
                }
            }
        }
    }
}
