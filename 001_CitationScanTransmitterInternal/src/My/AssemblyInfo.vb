' What My.Application.Info shows on the login window and in the about box; the version is the
' one that the login compares with the database's.
<Assembly: System.Reflection.AssemblyTitle("Citation Scan Transmitter")>
<Assembly: System.Reflection.AssemblyProduct("Citation Scan Transmitter")>
<Assembly: System.Reflection.AssemblyCopyright("Copyright © Court")>
<Assembly: System.Reflection.AssemblyVersion("2.7.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("CitationScanTransmitterInternal.Tests")>
