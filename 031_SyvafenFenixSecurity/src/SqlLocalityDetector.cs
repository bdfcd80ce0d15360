/*
 * Decides whether an open OLE DB connection to SQL Server reaches a database on this same machine.
 * One query reads the session's transport and addresses plus the server's machine and instance
 * names. These are compared with this machine's name and with IP addresses gathered from DNS and
 * active network interfaces. Checks run in a fixed order from strongest to weakest signal, and the
 * first match decides. Each check that adds text records it in the result, along with the raw
 * values, and a connection that passes no check is reported as remote.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using System.Net;
using System.Net.NetworkInformation;
using System.Net.Sockets;

namespace Syvafen.Fenix.Security
{
    // === Veřejný výsledek ===
    public sealed class LocalityDetails
    {
        /// <summary>
        /// Set only when the shared-memory, machine-name or address checks succeed; false
        /// otherwise.
        /// </summary>
        public bool IsLocal { get; set; }
        /// <summary>
        /// Space-joined sentences from the checks that added one, e.g. a Named pipe note followed
        /// by the remote fallback note.
        /// </summary>
        public string DecisionReason { get; set; }

        // Diagnostika
        public string NetTransport { get; set; }
        public string ClientNetAddress { get; set; }
        public string LocalNetAddress { get; set; }
        public int? LocalTcpPort { get; set; }
        public string ServerMachine { get; set; }
        public string InstanceMachine { get; set; }
        public string InstanceName { get; set; }
        public string ServerName { get; set; }
    }

    // === Interní DTO pro načtení CONNECTIONPROPERTY/SERVERPROPERTY ===
    internal sealed class ConnectionInfo
    {
        /// <summary>
        /// Mirrors the query's columns one to one; a property is null when its column came back
        /// NULL.
        /// </summary>
        public string NetTransport { get; set; }
        public string ClientNetAddress { get; set; }
        public string LocalNetAddress { get; set; }
        public int? LocalTcpPort { get; set; }
        public string ServerMachine { get; set; }
        public string InstanceMachine { get; set; }
        public string InstanceName { get; set; }
        public string ServerName { get; set; }
    }

    internal class SqlLocalityDetector
    {
        /// <summary>
        /// Vyhodnotí, zda Fenix aplikační server běží na stejném stroji, kde je i databáze.
        /// Očekávané signálu
        /// - net_transport = 'Shared memory' – jasně lokální (skvělý signál)
        /// - Shoda jména stroje – DB server machine name == aktuální machine name (lokální, ale nejednoznačné v clusterech)
        /// - client_net_address/local_net_address patří na tento stroj – lokální se stejným IP (loopback je určitě lokální)
        /// - ostatní - není známo
        /// </summary>
        public static bool IsCurrentConnectionLocal_OleDb(OleDbConnection conn, out string reason)
        {
            // Thin wrapper over GetLocalityDetails that returns the verdict and its explanation
            // without the diagnostic fields.
            LocalityDetails details = GetLocalityDetails(conn);
            reason = details.DecisionReason;
            return details.IsLocal;
        }
        public static LocalityDetails GetLocalityDetails(OleDbConnection conn)
        {
            // The connection must already be open. It is neither opened nor closed here, so the
            // caller keeps ownership of it.
            if (conn == null) throw new ArgumentNullException(nameof(conn));
            if (conn.State != ConnectionState.Open)
                throw new InvalidOperationException("OleDbConnection must be Open.");

            // 1) Informace o aktuální relaci a instanci (jedním dotazem)
            var info = QueryConnectionInfo(conn);

            // 2) Lokální adresy klienta (IP tohoto stroje + loopback)
            var localIPs = GetLocalIPStrings();
            string localMachineName = Environment.MachineName;

            bool isLocal = false;
            var reasons = new List<string>();

            // a) Shared memory = nejtvrdší signál lokality
            if (EqualsIgnoreCase(info.NetTransport, "Shared memory"))
            {
                isLocal = true;
                reasons.Add("net_transport = Shared memory (lokální jistota).");
            }

            // b) Porovnání jmen počítačů
            // Pozor: v clusterech/AG může být instanceMachine jinde – vysvětleno výše.
            if (!isLocal)
            {
                // ServerMachine is tried first and ServerName last. For a named instance
                // ServerName has the form machine\instance and would not equal the bare machine
                // name. The comparison ignores case.
                string instDB = FirstNonEmpty(info.ServerMachine, info.InstanceMachine, info.ServerName);
                if (!string.IsNullOrWhiteSpace(instDB) &&
                    StringComparer.OrdinalIgnoreCase.Equals(instDB, localMachineName))
                {
                    isLocal = true;
                    reasons.Add($"Shoda jména stroje: server='{instDB}' == client='{localMachineName}'.");
                }
            }

            // c) Porovnání IP z perspektivy klienta (client_net_address) a z perspektivy serveru (local_net_address)
            if (!isLocal)
            {
                string clientAddress = info.ClientNetAddress;
                if (!string.IsNullOrWhiteSpace(clientAddress))
                {
                    if (IsLoopback(clientAddress))
                    {
                        isLocal = true;
                        reasons.Add($"client_net_address = {clientAddress} (loopback).");
                    }
                    else if (localIPs.Contains(clientAddress) && EqualsIgnoreCase(clientAddress, info.LocalNetAddress))
                    {
                        isLocal = true;
                        reasons.Add($"client_net_address = {clientAddress} shodná s local_net_address serveru.");
                    }
                }
            }

            // Reached only when the client-side check failed. Here the server's own address is
            // enough on its own if it is loopback or one of this machine's addresses.
            if (!isLocal)
            {
                string localAddress = info.LocalNetAddress;
                if (!string.IsNullOrWhiteSpace(localAddress))
                {
                    if (IsLoopback(localAddress))
                    {
                        isLocal = true;
                        reasons.Add($"local_net_address = {localAddress} (loopback).");
                    }
                    else if (localIPs.Contains(localAddress))
                    {
                        isLocal = true;
                        reasons.Add($"local_net_address = {localAddress} shodná s IP tohoto stroje.");
                    }
                }
            }

            // d) Named Pipes:
            //    Neplatí s jistotou "lokální", pokud současně nevíme IP/shoda jména.
            if (!isLocal && EqualsIgnoreCase(info.NetTransport, "Named pipe"))
            {
                // Adds only an explanation; isLocal stays false, so a named-pipe connection with
                // no other signal falls through to the remote verdict.
                reasons.Add("net_transport = Named pipe (lokální/vzdálené nelze bezpečně určit bez dalších signálů).");
            }

            // e) Finální „fallback“: když nic, vracíme remote (bezpečnostně)
            if (!isLocal)
            {
                reasons.Add("Žádný z lokálních signálů neprošel -> považováno za vzdálené.");
            }

            // Copies the raw query values into the result so callers can see what the verdict was
            // based on.
            return new LocalityDetails
            {
                IsLocal = isLocal,
                DecisionReason = String.Join(" ", reasons),
                NetTransport = info.NetTransport,
                ClientNetAddress = info.ClientNetAddress,
                LocalNetAddress = info.LocalNetAddress,
                LocalTcpPort = info.LocalTcpPort,
                ServerMachine = info.ServerMachine,
                InstanceMachine = info.InstanceMachine,
                InstanceName = info.InstanceName,
                ServerName = info.ServerName
            };
        }

        // === Načtení diagnostiky jedním SELECTem ===
        private static ConnectionInfo QueryConnectionInfo(OleDbConnection conn)
        {
            // The query uses SQL Server's CONNECTIONPROPERTY and SERVERPROPERTY, so it works only
            // when the OLE DB provider talks to SQL Server.
            using (var cmd = conn.CreateCommand())
            {
                cmd.CommandText = @"
				SELECT
					CONNECTIONPROPERTY('net_transport')                AS net_transport,
					CONNECTIONPROPERTY('client_net_address')           AS client_net_address,
					CONNECTIONPROPERTY('local_net_address')            AS local_net_address,
					CONNECTIONPROPERTY('local_tcp_port')               AS local_tcp_port,
					CAST(SERVERPROPERTY('ComputerNamePhysicalNetBIOS') AS nvarchar(256)) AS server_machine,
					CAST(SERVERPROPERTY('MachineName')                 AS nvarchar(256)) AS instance_machine,
					CAST(SERVERPROPERTY('InstanceName')                AS nvarchar(128)) AS instance_name,
					CAST(SERVERPROPERTY('ServerName')                  AS nvarchar(512)) AS server_name;";
                using (var rdr = cmd.ExecuteReader())
                {
                    // Pomocné lokální funkce pro NULL safe čtení
                    string GetStringSafe(int ordinal)
                    {
                        // CONNECTIONPROPERTY values arrive as sql_variant, so GetValue followed by
                        // ToString turns each into text whatever its underlying type.
                        return rdr.IsDBNull(ordinal) ? null : rdr.GetValue(ordinal)?.ToString();
                    }
                    int? GetIntSafe(int ordinal)
                    {
                        // local_tcp_port is NULL for non-TCP transports such as shared memory,
                        // which leaves LocalTcpPort null.
                        return rdr.IsDBNull(ordinal) ? (int?)null : Convert.ToInt32(rdr.GetValue(ordinal));
                    }

                    // A query that returns no row is treated as an error rather than as a remote
                    // verdict.
                    if (!rdr.Read()) throw new InvalidOperationException("Nepodařilo se načíst CONNECTIONPROPERTY/SERVERPROPERTY.");
                    return new ConnectionInfo
                    {
                        NetTransport = GetStringSafe(0),
                        ClientNetAddress = GetStringSafe(1),
                        LocalNetAddress = GetStringSafe(2),
                        LocalTcpPort = GetIntSafe(3),
                        ServerMachine = GetStringSafe(4),
                        InstanceMachine = GetStringSafe(5),
                        InstanceName = GetStringSafe(6),
                        ServerName = GetStringSafe(7)
                    };
                }
            }
        }

        // === IP lokálního stroje: loopback + skutečné adresy síťových rozhraní (Up; IPv4/IPv6) ===
        private static HashSet<string> GetLocalIPStrings()
        {
            // Case-insensitive, so IPv6 text such as FE80::1 and fe80::1 match the same entry.
            var set = new HashSet<string>(StringComparer.OrdinalIgnoreCase);

            // Loopbacky
            set.Add(IPAddress.Loopback.ToString());    // 127.0.0.1
            set.Add(IPAddress.IPv6Loopback.ToString()); // ::1

            // Všechny IP adresy tohoto hostu (IPv4 a IPv6)
            try
            {
                // Failures from DNS or from interface enumeration are swallowed, so the set always
                // holds at least the two loopback addresses.
                foreach (var ip in Dns.GetHostAddresses(Dns.GetHostName()))
                {
                    AddIfUsable(ip, set);
                }
            }
            catch { /* fallback níže */ }

            // Plus z aktivních interfaců (Up)
            try
            {
                foreach (var nic in NetworkInterface.GetAllNetworkInterfaces())
                {
                    // Interfaces that are not Up are skipped, so addresses of disconnected
                    // adapters do not count as local.
                    if (nic.OperationalStatus != OperationalStatus.Up) continue;

                    foreach (var ua in nic.GetIPProperties().UnicastAddresses)
                    {
                        AddIfUsable(ua.Address, set);
                    }
                }
            }
            catch { /* ignore */ }

            return set;
        }

        /// <summary>
        /// Keeps only IPv4 and IPv6 addresses, link-local ones included, stored in their text form.
        /// </summary>
        private static void AddIfUsable(IPAddress ip, HashSet<string> set)
        {
            if (ip == null) return;

            // Povolené rodiny
            if (ip.AddressFamily != AddressFamily.InterNetwork && ip.AddressFamily != AddressFamily.InterNetworkV6)
                return;

            // Zahrnujeme i link-local
            set.Add(ip.ToString());
        }

        private static bool IsLoopback(string ipString)
        {
            if (string.IsNullOrWhiteSpace(ipString)) return false;
            if (ipString.Equals("127.0.0.1", StringComparison.OrdinalIgnoreCase)) return true;
            if (ipString.Equals("::1", StringComparison.OrdinalIgnoreCase)) return true;

            if (IPAddress.TryParse(ipString, out var ip))
            {
                return IPAddress.IsLoopback(ip);
            }
            return false;
        }

        private static bool EqualsIgnoreCase(string a, string b)
        {
            // Ordinal and case-insensitive; two nulls compare equal, while a null and a value do
            // not.
            return StringComparer.OrdinalIgnoreCase.Equals(a, b);
        }

        private static string FirstNonEmpty(params string[] values)
        {
            // Returns the first value with non-whitespace text, or null when all values are null,
            // empty or whitespace.
            if (values == null) return null;
            return values.FirstOrDefault(v => !string.IsNullOrWhiteSpace(v));
        }
    }
}
