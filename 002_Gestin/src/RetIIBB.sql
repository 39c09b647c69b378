-- RetIIBB.mdb (beside the program), the provincial withholding rates by activity code (Declaraciones.12.vb); its rows come from the tax office's list.
CREATE TABLE "Alícuotas" ("Código" INTEGER PRIMARY KEY, "Descripción" TEXT COLLATE NOCASE, "AlícuotaCero" DOUBLE, "AlícuotaGral" DOUBLE);
