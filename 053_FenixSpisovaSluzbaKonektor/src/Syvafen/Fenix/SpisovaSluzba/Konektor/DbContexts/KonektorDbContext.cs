/*
 * Entity Framework Core context for SQL Server covering the connector's tables: registers,
 * documents, files, dossiers, addresses, subjects, shipments, transactions, a queue and
 * application and owner settings. A further group of Fenix and AVA entity sets is attributed
 * NotMapped. Each context is built from a connection string that OnConfiguring passes to the SQL
 * Server provider with TrustServerCertificate applied. OnModelCreating fixes keys and keyless
 * types and links owner settings to their owners.
 */
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Microsoft.EntityFrameworkCore;
using System.ComponentModel.DataAnnotations.Schema;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts
{
    public class KonektorDbContext : DbContext
    {
        /// <summary>
        /// Held per instance, so each context keeps the connection string it was constructed with.
        /// </summary>
        string connectionString;
        public DbTypes DbType { get; }
        /// <summary>
        /// Read by OnConfiguring, which runs when the context is first used, so a change made after
        /// construction but before first use still reaches the connection.
        /// </summary>
        public bool TrustServerCertificate { get; set; }

        public DbSet<CisDruhPriloh> CisDruhyPriloh { get; set; }
        public DbSet<EssCisSpisovyUzel> CisSpisovyUzel { get; set; }
        public DbSet<EssCisSpisovyPlan> CisSpisovePlany { get; set; }
        public DbSet<EssCisDruhDokumentu> CisTypyDokumentu { get; set; }
        public DbSet<EssDokument> EssDokument { get; set; }
        public DbSet<EssCisZpusobVypraveni> CisZpusobyVypraveni { get; set; }
        public DbSet<EssCisZpusobManipulace> CisZpusobManipulace { get; set; }
        public DbSet<EssCisDruhZasilky> CisDruhZasilky { get; set; }
        public DbSet<NastaveniAplikace> NastaveniAplikace { get; set; }
        public DbSet<NastaveniMajitel> NastaveniMajitelu { get; set; }
        public DbSet<EssAdresa> EssAdresa { get; set; }
        public DbSet<NastaveniVlastnik> NastaveniVlastnik { get; set; }
        public DbSet<EssSoubor> EssSoubor { get; set; }
        public DbSet<EssSpis> EssSpis { get; set; }
        public DbSet<EssAdresaVazba> ESSAdresaVazba { get; set; }
        public DbSet<EssSubjekt> EssSubjekt { get; set; }
        public DbSet<EssSubjektVazba> EssSubjektVazba { get; set; }
        public DbSet<EssZasilka> EssZasilka { get; set; }
        public DbSet<EssTransakce> EssTransakce { get; set; }
        public DbSet<EssFronta> EssFronta { get; set; }
        public DbSet<EssCisKontrolaSouboru> EssCisKontrolaSouboru { get; set; }


        // ESS FENIX iDU
        [NotMapped] // Not a table in the output database or in the staging database.
        public DbSet<FenixMajitel> Majitele { get; set; }
        [NotMapped]
        public DbSet<FenixEkoSub> FenixEkoSub { get; set; }

        [NotMapped]
        public DbSet<FenixAdresa> FenixAdresa { get; set; }

        [NotMapped]
        public DbSet<FenixAdresa2> FenixAdresa2 { get; set; }

        [NotMapped]
        public DbSet<FenixCiziClovek> FenixCiziClovek { get; set; }

        [NotMapped]
        public DbSet<FenixClovek> FenixClovek { get; set; }

        [NotMapped]
        public DbSet<FenixPohDluznik> FenixPohDluznik { get; set; }

        [NotMapped]
        public DbSet<FenixSoubory> FenixSoubor { get; set; }

        [NotMapped]
        public DbSet<FenixUzivatelOverovaci> FenixUzivatelOverovaci { get; set; }

        [NotMapped]
        public DbSet<AvaConfiguration> AvaKonfigurace { get; set; }
        [NotMapped]
        public DbSet<AvaPublishedRecord> AvaPublishedRecord { get; set; }
        public DbSet<FenixEkoSubPfo> FenixEkoSubPfo { get; set; }

        /// <summary>
        /// Defaults TrustServerCertificate to true; callers can change it before the context is
        /// first used.
        /// </summary>
        public KonektorDbContext(string _connectionString)
        {
            connectionString = _connectionString;
            // Applied to the connection string in OnConfiguring.
            TrustServerCertificate = true;
        }

        protected override void OnModelCreating(ModelBuilder modelBuilder)
        {
            base.OnModelCreating(modelBuilder);

            // Keyless entity types can be queried but are not tracked by the change tracker and
            // cannot be saved through it.
            modelBuilder.Entity<FenixMajitel>().HasNoKey();
            modelBuilder.Entity<FenixEkoSub>().HasKey(f => f.IdEkoSub);
            // The Adresa value acts as the key, so two loaded rows with the same Adresa cannot
            // both be tracked by one context.
            modelBuilder.Entity<FenixAdresa>().HasKey(f => f.Adresa);
            modelBuilder.Entity<FenixCiziClovek>().HasNoKey();
            modelBuilder.Entity<FenixClovek>().HasNoKey();
            modelBuilder.Entity<FenixPohDluznik>().HasKey(f => f.IdDluznik);
            // The string form names the key property "Id" instead of using a lambda.
            modelBuilder.Entity<AvaConfiguration>().HasKey("Id");
            modelBuilder.Entity<FenixSoubory>().HasKey(f => f.IdSoubor);

            // One-to-many: each NastaveniVlastnik refers to a single NastaveniMajitel, which lists
            // its owners in NastaveniVlastniku; the foreign key follows EF naming conventions.
            modelBuilder.Entity<NastaveniVlastnik>()
                .HasOne<NastaveniMajitel>(p => p.NastaveniMajitel)
                .WithMany(b => b.NastaveniVlastniku);

            // TransakceId matches neither "Id" nor "EssTransakceId", so EF's key convention would
            // not find it without this line.
            modelBuilder.Entity<EssTransakce>().HasKey(f => f.TransakceId);
            modelBuilder.Entity<EssFronta>().HasKey(f => f.Id);
            modelBuilder.Entity<EssCisKontrolaSouboru>().HasKey(f => f.Id);
        }
        protected override void OnConfiguring(DbContextOptionsBuilder optionsBuilder)
        {
            // Skips setup when a provider is already configured, so the connection string and
            // TrustServerCertificate are applied only in that case.
            if (!optionsBuilder.IsConfigured)
            {
                // The builder parses the stored connection string, and the initializer then
                // overrides any TrustServerCertificate value it contained before the string is
                // rebuilt.
                optionsBuilder.UseSqlServer(new Microsoft.Data.SqlClient.SqlConnectionStringBuilder(connectionString) { TrustServerCertificate = TrustServerCertificate }.ConnectionString);
            }
        }
    }
}
