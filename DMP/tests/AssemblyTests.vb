Imports Xunit

' The DMP library keeps its state in modules (current patient, document list, parameters): the
' test classes run one after the other.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
