' The program keeps its state in modules (the open bases, the user, the ini): its tests run one after the other.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
