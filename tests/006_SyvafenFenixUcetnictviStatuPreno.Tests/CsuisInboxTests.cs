using System;
using System.Threading;
using Inbox54 = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54;
using Xunit;

public class CsuisInboxTests
{
    static readonly Lazy<bool> Stub = new Lazy<bool>(() =>
    {
        // The local CSUIS stand-in, on the port that the proxies' default settings name.
        new Thread(() => CsuisInboxStub.Program.Main(new[] { "58006" })) { IsBackground = true }.Start();
        Thread.Sleep(500);
        return true;
    });

    static object Send(Inbox54.INBOX_ENVELOPEService service, object item)
    {
        var envelope = new Inbox54.EnvelopeType { EnvelopeBody = new Inbox54.EnvelopeBodyType { Item = item } };
        service.Inbox(ref envelope);
        return envelope.EnvelopeBody.Item;
    }

    static Inbox54.InboxType Request(object pozadavek) => new Inbox54.InboxType { Item = pozadavek };

    [Fact]
    public void Message_sent_to_the_inbox_is_received_listed_and_its_state_read()
    {
        Assert.True(Stub.Value);
        var service = new Inbox54.INBOX_ENVELOPEService();
        Assert.StartsWith("http://127.0.0.1:58006/", service.Url);

        var prijato = Assert.IsType<Inbox54.StavZpracovaniType>(Send(service, new Inbox54.ZpravaTestType()));
        var id = prijato.RefIdPrenosu.Value;
        Assert.False(string.IsNullOrEmpty(id));

        var seznam = (Inbox54.InboxType)Send(service, Request(new Inbox54.SeznamZpravPozadavekType()));
        var vypis = Assert.IsType<Inbox54.SeznamZpravType>(seznam.Item);
        Assert.Contains(vypis.Zprava, z => z.ZpravaId.Value == id && z.ZpravaNazev.Value == "ZpravaTest");

        var pozadavek = new Inbox54.ZpravaPozadavekType { ZpravaId = new Inbox54.MessageIdType1 { Value = id } };
        var stav = Assert.IsType<Inbox54.StavZpracovaniType>(Send(service, Request(pozadavek)));
        Assert.Equal(id, stav.RefIdPrenosu.Value);
    }

    [Fact]
    public void Unknown_message_id_is_answered_with_an_error()
    {
        Assert.True(Stub.Value);
        var pozadavek = new Inbox54.ZpravaPozadavekType { ZpravaId = new Inbox54.MessageIdType1 { Value = "NEEXISTUJE" } };
        var odpoved = (Inbox54.InboxType)Send(new Inbox54.INBOX_ENVELOPEService(), Request(pozadavek));
        Assert.Contains("NEEXISTUJE", Assert.IsType<Inbox54.ZpravaChybaType>(odpoved.Item).ChybaText.Value);
    }
}
