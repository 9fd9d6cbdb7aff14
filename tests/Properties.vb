' The tests share one main form's static state and one serial line: run them one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
