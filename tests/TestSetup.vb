' The screens' tests create WinForms controls; Mono's drawing library is not safe to use from
' several threads at once, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
