' The tests share the program's settings, its database path and its windows: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
