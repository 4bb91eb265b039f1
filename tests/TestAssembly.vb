Imports Xunit

' テストは順に１つずつ実行する。画面（WinForms）、プロセス全体のカレントディレクトリ（作業フォルダ）、
' 共有DB と Module1 の共通変数をテスト同士で使うため、並行に動かすと互いの状態を壊す。
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
