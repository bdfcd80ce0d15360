// Host example for the records-service connector: the Fenix host creates the connector by its ProgId
// (Fenix.SpisovaSluzba.Konektor.Konektor; Type.GetTypeFromProgID is not available under Mono, so the class of that
// name is created), calls InitKonektor with its database connection and then one job.
// KonektorHost.exe "<connection string or DSN=..;DATABASE=..;UID=..;PWD=..>" <job> [arguments]
//   ava                        - is the platform reachable and the integrator licence valid
//   url                        - base address of the platform
//   dosly <ico>                - newest incoming document of the holder
//   dokument <essDokumentId>   - data of a stored document
//   prevzit <essDokumentId> <fenixDokumentId> <cisloJednaci> <aplname> - take an incoming document over
//   organizace <idEkoSub>      - publish an organisation to the platform
using System;
using System.Globalization;
using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Interfaces;

static class Program
{
    static int Main(string[] args)
    {
        if (args.Length < 2)
        {
            Console.Error.WriteLine("KonektorHost.exe \"<connection string>\" ava|url|dosly|dokument|prevzit|organizace [arguments]");
            return 2;
        }
        var konektor = (IKonektor)Activator.CreateInstance("Fenix.SpisovaSluzba.Konektor", "Fenix.SpisovaSluzba.Konektor.Konektor").Unwrap();
        konektor.InitKonektor(args[0]);
        try
        {
            switch (args[1])
            {
                case "ava":
                    string chyba = "";
                    bool dostupna = konektor.IsAvaAvailable(ref chyba);
                    Console.WriteLine(dostupna ? "AVA je dostupná." : "AVA není dostupná: " + chyba);
                    return dostupna ? 0 : 1;
                case "url":
                    Console.WriteLine(konektor.GetAvaBaseUrl());
                    return 0;
                case "dosly":
                    return Vypis(konektor.GetDocument(decimal.Parse(args[2], CultureInfo.InvariantCulture)));
                case "dokument":
                    return Vypis(konektor.GetDocumentData(new DoslaPostaParametry { EssDokument = int.Parse(args[2]) }));
                case "prevzit":
                    return Vypis(konektor.NastavDosleDokumenty(new DoslaPostaParametry { EssDokument = int.Parse(args[2]), FenixDokumentId = long.Parse(args[3]), EssCisloJednaciId = args[4], Aplname = args[5] }));
                case "organizace":
                    return Vypis(konektor.PublishOrganizationsByIdEkoSub(int.Parse(args[2])));
                default:
                    Console.Error.WriteLine("Neznámá úloha: " + args[1]);
                    return 2;
            }
        }
        catch (Exception ex)
        {
            Console.Error.WriteLine(ex.GetType().Name + ": " + ex.Message);
            return 1;
        }
    }

    static int Vypis(VysledekStatus vysledek)
    {
        Console.WriteLine($"Status={vysledek.Status} EssDokumentId={vysledek.EssDokumentId} CJ={vysledek.EssCisloJednaciId} Spis={vysledek.EssSpisovaZnacka} Zprava={vysledek.Zprava}");
        return vysledek.Status == ASOL.FenixAvaConnector.Contracts.FenixEnums.EnStatus.OK ? 0 : 1;
    }
}
