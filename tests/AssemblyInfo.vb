' The program's data classes hold WinForms text boxes, which are not made on several threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
