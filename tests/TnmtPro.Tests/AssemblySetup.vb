' The program's forms and globals are shared state, and WinForms runs on one display: one test at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
