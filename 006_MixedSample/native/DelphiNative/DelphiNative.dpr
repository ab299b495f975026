library DelphiNative;

{ The sample's Delphi library: the same profiling workload as frm_Main.ProfilingTest. }

uses
  SysUtils;

const
  millisecondsTimeout = 10;

procedure DoActionA;
begin
  Sleep(10);
end;

procedure DoActionB;
begin
  Sleep(10);
end;

procedure DoActionC;
var
  i: Integer;
begin
  DoActionA;
  for i := 0 to 99 do
    DoActionB;
end;

procedure DelphiProfilingTest(param: Integer); stdcall;
var
  i: Integer;
begin
  for i := 0 to param - 1 do
  begin
    Sleep(millisecondsTimeout);
    DoActionA;
    DoActionB;
    DoActionC;
  end;
end;

procedure DelphiDoQuickProfilingTest; stdcall;
begin
  DelphiProfilingTest(3);
end;

procedure DelphiDoSlowProfilingTest; stdcall;
begin
  DelphiProfilingTest(5);
end;

exports
  DelphiProfilingTest,
  DelphiDoQuickProfilingTest,
  DelphiDoSlowProfilingTest;

begin
end.
