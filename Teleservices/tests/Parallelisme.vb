' The library keeps its state in modules (patient, card holder, open bases): the tests run one
' after the other.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
