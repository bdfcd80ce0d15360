<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("027_Zalohovani.Tests")>
