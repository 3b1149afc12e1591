' The tests share the process's DataDirectory: one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
