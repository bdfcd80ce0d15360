// Stand-in for Microsoft Outlook and its interop assembly (a host program, not to be had here).
// Holds only the members the mail sender (057) calls. Created by VB's CreateObject("Outlook.Application")
// through its ProgId. Its data lives in a folder (OUTLOOK_STUB_DIR, else <LocalApplicationData>/OutlookStub):
// contacts.txt holds the address book "Kontakty" (one entry a line, e.g. "Jan Novak <jan@obec.cz>");
// a sent message is written to Outbox/, a displayed draft to Drafts/, each as a text file.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;

namespace Microsoft.Office.Interop.Outlook
{
    public enum OlDefaultFolders { olFolderContacts = 10 }

    [ComVisible(true), ProgId("Outlook.Application")]
    public class Application
    {
        internal static string DataFolder =>
            Environment.GetEnvironmentVariable("OUTLOOK_STUB_DIR") ??
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "OutlookStub");

        public NameSpace Session { get; } = new NameSpace();
        public NameSpace GetNamespace(string type) => Session;
        public object CreateItem(int itemType) => new MailItem();
    }

    public class NameSpace
    {
        public void Logon() { }
        public MAPIFolder GetDefaultFolder(OlDefaultFolders folder) => new MAPIFolder();
        public AddressLists AddressLists => new AddressLists();
    }

    public class MAPIFolder
    {
        public bool ShowAsOutlookAB { get; set; }
        public void Display() { }
    }

    public class AddressLists : IEnumerable
    {
        private readonly List<AddressList> _lists = new List<AddressList> { new AddressList("Kontakty") };
        public int Count => _lists.Count;
        // by position from 1, or by name
        public AddressList Item(object index) => index is string name ? _lists.First(l => l.Name == name) : _lists[Convert.ToInt32(index) - 1];
        public IEnumerator GetEnumerator() => _lists.GetEnumerator();
    }

    public class AddressList
    {
        internal AddressList(string name) { Name = name; }
        public string Name { get; }
        public AddressEntries AddressEntries
        {
            get
            {
                string file = Path.Combine(Application.DataFolder, "contacts.txt");
                var names = File.Exists(file) ? File.ReadAllLines(file).Where(l => l.Trim() != "") : Enumerable.Empty<string>();
                return new AddressEntries(names.Select(n => new AddressEntry(n.Trim())));
            }
        }
    }

    public class AddressEntries : IEnumerable
    {
        private readonly List<AddressEntry> _entries;
        internal AddressEntries(IEnumerable<AddressEntry> entries) { _entries = entries.ToList(); }
        public int Count => _entries.Count;
        public AddressEntry Item(object index) => index is string name ? _entries.FirstOrDefault(e => e.Name == name) ?? new AddressEntry(name, _entries) : _entries[Convert.ToInt32(index) - 1];
        public IEnumerator GetEnumerator() => _entries.GetEnumerator();
    }

    public class AddressEntry
    {
        private readonly List<AddressEntry> _members;
        internal AddressEntry(string name, List<AddressEntry> members = null) { Name = name; _members = members ?? new List<AddressEntry>(); }
        public string Name { get; }
        public AddressEntries Members => new AddressEntries(_members);
    }

    public class MailItem
    {
        public string To { get; set; } = "";
        public string CC { get; set; } = "";
        public string BCC { get; set; } = "";
        public string Subject { get; set; } = "";
        public int BodyFormat { get; set; }
        public string Body { get; set; } = "";
        public Attachments Attachments { get; } = new Attachments();

        public void Send() => Write("Outbox");
        public void Display(object modal) => Write("Drafts");

        private void Write(string folder)
        {
            string dir = Path.Combine(Application.DataFolder, folder);
            Directory.CreateDirectory(dir);
            var text = new StringBuilder();
            text.AppendLine("To: " + To).AppendLine("Cc: " + CC).AppendLine("Bcc: " + BCC).AppendLine("Subject: " + Subject);
            foreach (string file in Attachments.Files) text.AppendLine("Attachment: " + file);
            text.AppendLine().Append(Body);
            File.WriteAllText(Path.Combine(dir, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") + ".txt"), text.ToString());
        }
    }

    public class Attachments
    {
        internal List<string> Files { get; } = new List<string>();
        public object Add(object source) { Files.Add(Convert.ToString(source)); return source; }
    }
}
