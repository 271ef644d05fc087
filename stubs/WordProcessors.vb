' Stand-ins for Microsoft Word (ProgId Word.Application) and Ichitaro (ProgId JXW.Application).
