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

    static object Send(Inbox54.INBOX_ENVELOPEService service, object item, Inbox54.EnvelopeHeaderType header = null)
    {
        var envelope = new Inbox54.EnvelopeType { EnvelopeHeader = header, EnvelopeBody = new Inbox54.EnvelopeBodyType { Item = item } };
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

        // A test message's body holds no IC: the sender's stands in the envelope header.
        var odesilatel = new Inbox54.EnvelopeHeaderType { Sender = new Inbox54.SenderSubjectType { Item = new Inbox54.SubjectIdType { Value = "00012345" } } };
        var prijato = Assert.IsType<Inbox54.StavZpracovaniType>(Send(service, new Inbox54.ZpravaTestType(), odesilatel));
        var id = prijato.RefIdPrenosu.Value;
        Assert.False(string.IsNullOrEmpty(id));

        // The unread messages, as the ZO inbox screen asks for them first; 005's InboxZprava reads each item's
        // IC, status, message type and publication date.
        var nove = Request(new Inbox54.SeznamZpravPozadavekType { ZpravaStatus = new Inbox54.ZpravaStatusType { Value = "N" } });
        var vypis = Assert.IsType<Inbox54.SeznamZpravType>(((Inbox54.InboxType)Send(service, nove)).Item);
        var zprava = Assert.Single(vypis.Zprava, z => z.ZpravaId.Value == id && z.ZpravaNazev.Value == "ZpravaTest");
        Assert.Equal("00012345", zprava.IC.Value);
        Assert.Equal("N", zprava.ZpravaStatus.Value);
        Assert.Equal("ADIS_002", zprava.TypDatoveZpravy.Value);
        Assert.Equal(zprava.ZpravaDatumVytvoreni.Value, zprava.ZpravaDatumPublikace.Value);

        var pozadavek = new Inbox54.ZpravaPozadavekType { ZpravaId = new Inbox54.MessageIdType1 { Value = id } };
        var stav = Assert.IsType<Inbox54.StavZpracovaniType>(Send(service, Request(pozadavek)));
        Assert.Equal(id, stav.RefIdPrenosu.Value);
        vypis = (Inbox54.SeznamZpravType)((Inbox54.InboxType)Send(service, nove)).Item;
        Assert.DoesNotContain(vypis.Zprava ?? new Inbox54.ZpravaType[0], z => z.ZpravaId.Value == id);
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
