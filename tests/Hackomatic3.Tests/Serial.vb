' Windows Forms under Mono draws through one library that is not safe for two threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
