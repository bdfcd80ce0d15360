using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Microsoft.EntityFrameworkCore;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules.BAN;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

namespace Syvafen.Fenix.SpolecnySpoustec.DbContexts
{
    /// <summary>
    /// EF Core context over the Fenix database of the signed-in session (Globals.DbConnectionString); the query
    /// results (modules, database versions, users) are keyless.
    /// </summary>
    public class LauncherDbContext : DbContext
    {
        public DbSet<ModulPrihlasenehoUzivatele> ModulyPrihlasenehoUzivatele { get; set; }
        public DbSet<CisloVerzeDbFenix> CisloVerzeDatabazeFenix { get; set; }
        public DbSet<Uzivatel> Uzivatele { get; set; }
        public DbSet<SauUzivNast> UzivatelskaNastaveniSqlServer { get; set; }
        public DbSet<SauUzivNastOra> UzivatelskaNastaveniOracle { get; set; }
        public DbSet<BanVypisObrat> BanVypisObraty { get; set; }
        public DbSet<AvaConfiguration> AvaConfiguration { get; set; }

        protected override void OnConfiguring(DbContextOptionsBuilder optionsBuilder)
        {
            if (!optionsBuilder.IsConfigured)
            {
                if (!Globals.Instance.IsSqlServer)
                    throw new System.NotSupportedException("Databáze Oracle není pro spouštěč podporována.");
                optionsBuilder.UseSqlServer(Globals.Instance.DbConnectionString);
            }
        }

        protected override void OnModelCreating(ModelBuilder modelBuilder)
        {
            modelBuilder.Entity<ModulPrihlasenehoUzivatele>().HasNoKey();
            modelBuilder.Entity<CisloVerzeDbFenix>().HasNoKey();
            modelBuilder.Entity<Uzivatel>().HasNoKey();
            modelBuilder.Entity<SauUzivNast>().HasKey(n => n.IdNastaveni);
            modelBuilder.Entity<SauUzivNastOra>().HasKey(n => n.IdNastaveni);
            modelBuilder.Entity<AvaConfiguration>().ToTable("ava_konfigurace");
            Globals.Instance.DbContextModelCreated = true;
        }
    }
}
