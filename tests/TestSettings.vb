Imports Xunit

' Windows Forms under Mono is not safe to use from several threads at once: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
