' WinForms and GDI+ under Mono crash when test classes use them from several threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
