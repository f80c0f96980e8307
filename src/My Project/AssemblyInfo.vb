Imports System
Imports System.Reflection
Imports System.Runtime.InteropServices

' Le informazioni generali relative a un assembly sono controllate dal seguente
' set di attributi. Modificare i valori di questi attributi per modificare le informazioni
' associate a un assembly. FormAbout e i titoli di FormMain e FormTransactions le leggono
' tramite My.Application.Info.

<Assembly: AssemblyTitle("Fiscal Manager")>
<Assembly: AssemblyDescription("Scarica le pesate dalla memoria fiscale della bilancia collegata alla porta seriale, le archivia nel database e permette di consultarle, filtrarle, stamparle ed esportarle.")>
<Assembly: AssemblyCompany("")>
<Assembly: AssemblyProduct("Fiscal Manager")>
<Assembly: AssemblyCopyright("Copyright © 2013")>
<Assembly: AssemblyTrademark("")>

<Assembly: ComVisible(False)>

' I test accedono ai controlli dei form, dichiarati Friend dalla finestra di progettazione.
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("FiscalManager.Tests")>

<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
