' The program keeps its data folder and connection in shared fields, so test classes run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
