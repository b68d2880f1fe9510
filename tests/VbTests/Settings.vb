' The forms share one display and the modal dialogs one answerer: tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
