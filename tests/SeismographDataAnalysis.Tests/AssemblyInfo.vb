' The program keeps its state in shared modules and default form instances: run the tests one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
