This page is precompiled: bin/App.dll serves it.
