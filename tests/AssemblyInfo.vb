' The add-in keeps its state in Shared fields, as the host runs one add-in per process: the tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
