/*
 * Runs a line-based TCP chat server on all local interfaces. Start opens the listener and hands it
 * to a background accept loop. Each accepted client gets its own reader thread, and the lines it
 * receives are relayed to everyone through SendToAll. The Clients list is shared by the accept
 * thread, every reader thread and outside callers, and each place that walks or changes it locks
 * it first. Stop ends the accept loop, and the two events report server state and client joins and
 * leaves.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Threading.Tasks;
using System.Linq;
using System.Text;
using System.Threading;
using System.IO;


namespace valdaLio
{

    public class valdaLio
    {
        /// <summary>
        /// The same signature serves both a join and a leave, carrying the new count and that
        /// client's name.
        /// </summary>
        public delegate void ClientsChangedEventHandler(object obj, int count, string ConInfo);
        public event ClientsChangedEventHandler ClientsChanged;
        public delegate void ServerOnEventHandler(object obj, bool SrvOn);
        public event ServerOnEventHandler ServerOn;
        Thread thrdListener;
        TcpListener tcpListener;
        /// <summary>
        /// Shared by all threads and also used as their lock object.
        /// </summary>
        List<Connections> Clients;
        int iPort;

        public valdaLio(int Port)
        {
            Clients = new List<Connections>();
            iPort = Port;
        }


        //---------------Start and stop
        public async Task Start()
        {
            try
            {
                // IPAddress.Any listens on every local interface. Any failure here, such as a port
                // already in use, is swallowed, and ServerOn is then not raised.
                tcpListener = new TcpListener(IPAddress.Any, iPort);
                tcpListener.Start();
                thrdListener = new Thread(() => thrdRunTcpListener(tcpListener));
                thrdListener.Start();
                if (ServerOn != null)
                    ServerOn(this, true);
            }
            catch (Exception)
            {
            }
        }
        private void thrdRunTcpListener(TcpListener listener)
        {
            try
            {
                while (true)
                {
                    // Blocks until a client connects. After Stop the listener throws here, the
                    // outer catch ends the loop, and the thread exits so Stop's Join can return.
                    TcpClient tcpClient = listener.AcceptTcpClient();
                    Connections con = new Connections();
                    con.stream = tcpClient.GetStream();
                    con.streamR = new StreamReader(con.stream);
                    con.streamW = new StreamWriter(con.stream);
                    // The first line a client sends becomes its ClientInfo name. Until that line
                    // arrives, the accept loop is blocked and no other client can connect. A client
                    // that fails before it is let go, and the loop goes on.
                    try
                    {
                        con.ClientInfo = con.streamR.ReadLine();
                    }
                    catch (IOException)
                    {
                        tcpClient.Close();
                        continue;
                    }
                    lock (Clients)
                        Clients.Add(con);
                    // One dedicated thread per client. The struct is boxed into the thread
                    // argument and unboxed into a copy, which shares the same stream objects as
                    // the list entry.
                    Thread thrdConLister = new Thread(new ParameterizedThreadStart(o => ListenToConnection(o == null ? default(Connections) : (Connections)o)));
                    thrdConLister.Start(con);

                    if (ClientsChanged != null)
                        ClientsChanged(this, Clients.Count, con.ClientInfo);
                }
            }
            catch (Exception)
            {
            }

        }
        private void ListenToConnection(Connections con)
        {
            while (true)
            {
                try
                {
                    // A closed connection (no more lines) or an exception ends this loop and
                    // removes the client. Every line received, including the sender's own, is
                    // echoed to all clients with the sender's name in front.
                    string sInput = con.streamR.ReadLine();
                    if (sInput == null)
                        throw new IOException("Connection closed");
                    SendToAll(con.ClientInfo + ": " + sInput);
                }
                catch (System.Exception)
                {
                    lock (Clients)
                        Clients.Remove(con);

                    if (ClientsChanged != null)
                        ClientsChanged(this, Clients.Count, con.ClientInfo);
                    break;
                }
            }
        }
        public void Stop()
        {
            try
            {
                // If Start never ran, tcpListener is null, and the resulting exception is
                // swallowed without raising ServerOn.
                tcpListener.Stop();
                thrdListener.Join();
                if (ServerOn != null)
                    ServerOn(this, false);
            }
            catch (Exception)
            {
            }

        }





        //----------------Text an Teilnehmer senden

        public void SendToAll(string sMessage)
        {
            // Write failures are swallowed per client, so one broken connection does not stop
            // delivery to the rest. Clients is locked, as connections come and go on their own
            // threads.
            lock (Clients)
            foreach (Connections con in Clients)
                try
                {
                    con.streamW.WriteLine(sMessage);
                    con.streamW.Flush();
                }
                catch (Exception)
                {
                }
        }
        public void SendToOne(string sMessage, string sClientInfo)
        {
            // Every client whose name matches receives the message, and if none matches nothing is
            // sent. The try wraps the whole loop, so a write failure stops delivery to any later
            // clients with the same name.
            try
            {

                lock (Clients)
                foreach (Connections con in Clients)
                    if (con.ClientInfo == sClientInfo)
                    {
                        con.streamW.WriteLine(sMessage);
                        con.streamW.Flush();
                    }
            }
            catch (Exception)
            {
            }

        }

        //----------------Verbindungsinfos
        public string IPAdress
        {
            get
            {
                string strHostName = Dns.GetHostName();
                IPHostEntry iphostentry = Dns.GetHostEntry(strHostName);
                string sBack = "Current IP-Adress: \r\n\r\n";
                foreach (IPAddress ipaddress in iphostentry.AddressList)
                    if (!ipaddress.ToString().Contains(":"))
                        sBack += ipaddress.ToString() + "\r\n";

                return sBack;
            }
        }
        public string ClientsConnected
        {
            get
            {
                string sBack = "";
                // Numbering starts at 1 in list order. With clients A and B the result is "1:
                // A\r\n2: B\r\n", and an empty list gives an empty string.
                int x=1;
                lock (Clients)
                foreach (Connections con in Clients)
                    sBack += x++.ToString() + ": " + con.ClientInfo+"\r\n";
                return sBack;
            }
        }

        /// <summary>
        /// Each entry's reader and writer wrap the same NetworkStream. ClientInfo holds the
        /// client's first line and is the key SendToOne matches on.
        /// </summary>
        private struct Connections
        {
            public NetworkStream stream;
            public StreamWriter streamW;
            public StreamReader streamR;
            public string ClientInfo;
        }



    }
}
