' The plug-in (DraviRa) shows this program's frmConfig, frmAutorizacao and frmSplash during its start.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("DraviRa")>
