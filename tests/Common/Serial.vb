' The programs keep their state in shared modules and default form instances, so tests run one
' at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
