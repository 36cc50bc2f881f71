# Bookshelf's updater: downloads -url and puts it at -path. With -archive the download is a zip
# unpacked into the folder -path, whose old contents go first with -cleanup; else the download
# replaces the file -path. Bookshelf closes right after it starts this script, so each step is
# tried again until its files are free.
param(
    [string]$name,
    [string]$url,
    [string]$path,
    [switch]$archive,
    [switch]$cleanup
)

function Retry([scriptblock]$step) {
    for ($try = 1; ; $try++) {
        try {
            & $step
            return
        } catch {
            if ($try -ge 30) { throw }
            Start-Sleep -Seconds 1
        }
    }
}

$ErrorActionPreference = 'Stop'
$Host.UI.RawUI.WindowTitle = $name
Write-Host $name
if ($archive -and $cleanup -and (Test-Path -LiteralPath $path)) {
    Retry { Get-ChildItem -LiteralPath $path -Force | Remove-Item -Recurse -Force }
}
$download = Join-Path ([System.IO.Path]::GetTempPath()) ([guid]::NewGuid().ToString() + '.zip')
try {
    Write-Host "Downloading $url"
    Invoke-WebRequest -Uri $url -OutFile $download -UseBasicParsing
    if ($archive) {
        Retry { Expand-Archive -LiteralPath $download -DestinationPath $path -Force }
    } else {
        Retry { Copy-Item -LiteralPath $download -Destination $path -Force }
    }
    Write-Host 'Update complete.'
} finally {
    Remove-Item -LiteralPath $download -Force -ErrorAction SilentlyContinue
}
