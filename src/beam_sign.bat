REM #jww
REM #cd
REM #h1
REM #e
beam_sign.exe
