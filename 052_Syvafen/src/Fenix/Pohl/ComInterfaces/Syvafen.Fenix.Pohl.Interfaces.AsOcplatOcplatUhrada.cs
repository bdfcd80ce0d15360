/*
 * COM contract for one link between a predpis ocplat and an uhrada ocplat. It holds an amount,
 * flags and a note, and Ulozit persists them.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces {
    public interface IAsOcplatOcplatUhrada {
        int IdAsOcplatOcplatUhrady {
            get;
            set;
        }
        int PredpisOcplatId {
            get;
            set;
        }
        int UhradaOcplatId {
            get;
            set;
        }
        decimal UhrazenaCastka {
            // Marshalled as COM Currency both ways, which keeps four decimal places in a 64-bit
            // scaled integer.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
            get;
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]
            set;
        }
        int Flagy {
            get;
            set;
        }
        string Poznamka {
            get;
            set;
        }
        void Ulozit();
    }
}
