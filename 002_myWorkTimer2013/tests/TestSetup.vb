' The program's forms are VB default instances shared by all tests, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
