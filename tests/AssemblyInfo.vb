' The window tests of the three parts share the UI thread's forms: collections run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
