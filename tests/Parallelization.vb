Imports Xunit

' The forms and the program's shared settings (registry, the solo database file) are used by tests of
' several parts, and Mono's Windows Forms starts its X connection once: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
