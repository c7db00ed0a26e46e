This page is precompiled: bin/EyeExaminationOld.aspx.compiled maps it to ASP.emr_eyeexaminationold_aspx in App.dll. Keep this marker file.
