Imports welvaVik
